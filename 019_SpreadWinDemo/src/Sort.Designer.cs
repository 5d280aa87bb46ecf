using System.Windows.Forms;
using FarPoint.Win;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.CellType;

namespace SpreadWinDemo
{
	public partial class Sort : Form
	{
	    //Form overrides dispose to clean up the component list.
		protected override void Dispose(bool disposing)
		{
			if (disposing) {
				if (components != null) {
					components.Dispose();
				}
			}
            base.Dispose(disposing);
		}

		private System.ComponentModel.IContainer components;
		private SplitContainer SplitContainer1;
		private SplitContainer SplitContainer2;
		private Label Label2;
		private Label Label1;
		private FarPoint.Win.Spread.FpSpread FpSpread1;
		private FarPoint.Win.Spread.SheetView FpSpread1_Sheet1;
		private System.Windows.Forms.Button btnMultiple;
		private System.Windows.Forms.Button btnSortColumn;
		private System.Windows.Forms.TabControl TabControl1;
		private System.Windows.Forms.TabPage tabCSharp;
		private System.Windows.Forms.RichTextBox RichTextBox3;
		private System.Windows.Forms.TabPage tabVB;
		private System.Windows.Forms.RichTextBox RichTextBox4;

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]private void InitializeComponent()
		{
			this.SplitContainer1 = new SplitContainer();
			this.SplitContainer2 = new SplitContainer();
			this.Label2 = new Label();
			this.Label1 = new Label();
			this.FpSpread1 = new FarPoint.Win.Spread.FpSpread();
			this.FpSpread1_Sheet1 = new FarPoint.Win.Spread.SheetView();
			this.TabControl1 = new System.Windows.Forms.TabControl();
			this.tabCSharp = new System.Windows.Forms.TabPage();
			this.RichTextBox3 = new System.Windows.Forms.RichTextBox();
			this.tabVB = new System.Windows.Forms.TabPage();
			this.RichTextBox4 = new System.Windows.Forms.RichTextBox();
			this.btnMultiple = new System.Windows.Forms.Button();
			this.btnSortColumn = new System.Windows.Forms.Button();
			this.SplitContainer1.Panel1.SuspendLayout();
			this.SplitContainer1.Panel2.SuspendLayout();
			this.SplitContainer1.SuspendLayout();
			this.SplitContainer2.Panel1.SuspendLayout();
			this.SplitContainer2.Panel2.SuspendLayout();
			this.SplitContainer2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.FpSpread1).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.FpSpread1_Sheet1).BeginInit();
			this.TabControl1.SuspendLayout();
			this.tabCSharp.SuspendLayout();
			this.tabVB.SuspendLayout();
			this.SuspendLayout();
			// 
			// EnhancedColumnHeaderRenderer3
			// 
			EnhancedColumnHeaderRenderer renderer1 = new EnhancedColumnHeaderRenderer();
			renderer1.ActiveBackgroundColor = System.Drawing.Color.Empty;
			renderer1.Name = "EnhancedColumnHeaderRenderer3";
			renderer1.SelectedActiveBackgroundColor = System.Drawing.Color.Empty;
			renderer1.SelectedBackgroundColor = System.Drawing.Color.Empty;
			renderer1.TextRotationAngle = 0;
			renderer1.WordWrap = false;
			// 
			// EnhancedRowHeaderRenderer3
			// 
			EnhancedRowHeaderRenderer renderer2 = new EnhancedRowHeaderRenderer();
			renderer2.Name = "EnhancedRowHeaderRenderer3";
			renderer2.TextRotationAngle = 0;
			renderer2.WordWrap = false;
			// 
			// SplitContainer1
			// 
			this.SplitContainer1.Dock = DockStyle.Fill;
			this.SplitContainer1.Location = new System.Drawing.Point(0, 0);
			this.SplitContainer1.Name = "SplitContainer1";
			this.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal;
			// 
			// SplitContainer1.Panel1
			// 
			this.SplitContainer1.Panel1.Controls.Add(this.SplitContainer2);
			// 
			// SplitContainer1.Panel2
			// 
			this.SplitContainer1.Panel2.Controls.Add(this.TabControl1);
			this.SplitContainer1.Panel2.Padding = new System.Windows.Forms.Padding(10, 5, 10, 5);
			this.SplitContainer1.Panel2Collapsed = true;
			this.SplitContainer1.Size = new System.Drawing.Size(727, 714);
			this.SplitContainer1.SplitterDistance = 473;
			this.SplitContainer1.TabIndex = 0;
			// 
			// SplitContainer2
			// 
			this.SplitContainer2.Dock = DockStyle.Fill;
			this.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1;
			this.SplitContainer2.IsSplitterFixed = true;
			this.SplitContainer2.Location = new System.Drawing.Point(0, 0);
			this.SplitContainer2.Name = "SplitContainer2";
			this.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal;
			// 
			// SplitContainer2.Panel1
			// 
			this.SplitContainer2.Panel1.BackColor = System.Drawing.Color.Lavender;
			this.SplitContainer2.Panel1.Controls.Add(this.Label2);
			this.SplitContainer2.Panel1.Controls.Add(this.Label1);
			// 
			// SplitContainer2.Panel2
			// 
			this.SplitContainer2.Panel2.Controls.Add(this.FpSpread1);
			this.SplitContainer2.Panel2.Controls.Add(this.btnMultiple);
			this.SplitContainer2.Panel2.Controls.Add(this.btnSortColumn);
			this.SplitContainer2.Panel2.Padding = new System.Windows.Forms.Padding(10, 30, 10, 5);
			this.SplitContainer2.Size = new System.Drawing.Size(727, 714);
			this.SplitContainer2.SplitterDistance = 100;
			this.SplitContainer2.SplitterWidth = 1;
			this.SplitContainer2.TabIndex = 0;
			// 
			// Label2
			// 
			this.Label2.Dock = DockStyle.Top;
			this.Label2.Location = new System.Drawing.Point(0, 19);
			this.Label2.Name = "Label2";
			this.Label2.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			this.Label2.Size = new System.Drawing.Size(727, 57);
			this.Label2.TabIndex = 14;
			this.Label2.Text = "Spread 允许用户通过单击列标题来进行交替的升序和降序排序。排序功能也可以通过代码实现。点击通过列排序按钮可以进行基于列数据的排序而不是基于行数据。多键排序可以通过行进行排序，首先是第一列，然后是第二列。";
			// 
			// Label1
			// 
			this.Label1.AutoSize = true;
			this.Label1.Dock = DockStyle.Top;
			this.Label1.Font = new System.Drawing.Font("SimSun", 14.25f, System.Drawing.FontStyle.Underline);
			this.Label1.Location = new System.Drawing.Point(0, 0);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(47, 19);
			this.Label1.TabIndex = 11;
			this.Label1.Text = "排序";
			// 
			// FpSpread1
			// 
			this.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, ";
			this.FpSpread1.Dock = DockStyle.Fill;
			this.FpSpread1.Location = new System.Drawing.Point(10, 30);
			this.FpSpread1.Name = "FpSpread1";
			this.FpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] { this.FpSpread1_Sheet1 });
			this.FpSpread1.Size = new System.Drawing.Size(707, 578);
			this.FpSpread1.TabIndex = 15;
			// 
			// FpSpread1_Sheet1
			//  
			this.FpSpread1_Sheet1.Reset();
			this.FpSpread1_Sheet1.SheetName = "Sheet1";
			// 
			// btnMultiple
			// 
			this.btnMultiple.AutoSize = true;
			this.btnMultiple.Location = new System.Drawing.Point(176, 1);
			this.btnMultiple.Name = "btnMultiple";
			this.btnMultiple.Size = new System.Drawing.Size(150, 27);
			this.btnMultiple.TabIndex = 13;
			this.btnMultiple.Text = "通过多键排序";
			this.btnMultiple.UseVisualStyleBackColor = true;
			this.btnMultiple.Click += new System.EventHandler(this.btnMultiple_Click);
			// 
			// btnSortColumn
			// 
			this.btnSortColumn.AutoSize = true;
			this.btnSortColumn.Location = new System.Drawing.Point(10, 1);
			this.btnSortColumn.Name = "btnSortColumn";
			this.btnSortColumn.Size = new System.Drawing.Size(121, 27);
			this.btnSortColumn.TabIndex = 12;
			this.btnSortColumn.Text = "通过列排序";
			this.btnSortColumn.UseVisualStyleBackColor = true;
			this.btnSortColumn.Click += new System.EventHandler(this.btnSortColumn_Click);
			// 
			// TabControl1
			// 
			this.TabControl1.Controls.Add(this.tabCSharp);
			this.TabControl1.Controls.Add(this.tabVB);
			this.TabControl1.Dock = DockStyle.Fill;
			this.TabControl1.Location = new System.Drawing.Point(10, 5);
			this.TabControl1.Name = "TabControl1";
			this.TabControl1.SelectedIndex = 0;
			this.TabControl1.Size = new System.Drawing.Size(92, 27);
			this.TabControl1.TabIndex = 16;
			// 
			// tabCSharp
			// 
			this.tabCSharp.Controls.Add(this.RichTextBox3);
			this.tabCSharp.Location = new System.Drawing.Point(4, 22);
			this.tabCSharp.Name = "tabCSharp";
			this.tabCSharp.Size = new System.Drawing.Size(699, 201);
			this.tabCSharp.TabIndex = 0;
			this.tabCSharp.Text = "C#";
			this.tabCSharp.UseVisualStyleBackColor = true;
			// 
			// RichTextBox3
			// 
			this.RichTextBox3.Location = new System.Drawing.Point(0, -1);
			this.RichTextBox3.Name = "RichTextBox3";
			this.RichTextBox3.Size = new System.Drawing.Size(700, 202);
			this.RichTextBox3.TabIndex = 2;
			this.RichTextBox3.Text = "";
			// 
			// tabVB
			// 
			this.tabVB.Controls.Add(this.RichTextBox4);
			this.tabVB.Location = new System.Drawing.Point(4, 22);
			this.tabVB.Name = "tabVB";
			this.tabVB.Size = new System.Drawing.Size(699, 201);
			this.tabVB.TabIndex = 1;
			this.tabVB.Text = "VB.NET";
			this.tabVB.UseVisualStyleBackColor = true;
			// 
			// RichTextBox4
			// 
			this.RichTextBox4.Location = new System.Drawing.Point(0, -1);
			this.RichTextBox4.Name = "RichTextBox4";
			this.RichTextBox4.Size = new System.Drawing.Size(756, 236);
			this.RichTextBox4.TabIndex = 3;
			this.RichTextBox4.Text = "";
			// 
			// Sort
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(727, 714);
			this.Controls.Add(this.SplitContainer1);
			this.Name = "Sort";
			this.Text = "Sorting";
			this.Load += new System.EventHandler(this.Sort_Load);
			this.SplitContainer1.Panel1.ResumeLayout(false);
			this.SplitContainer1.Panel2.ResumeLayout(false);
			this.SplitContainer1.ResumeLayout(false);
			this.SplitContainer2.Panel1.ResumeLayout(false);
			this.SplitContainer2.Panel1.PerformLayout();
			this.SplitContainer2.Panel2.ResumeLayout(false);
			this.SplitContainer2.Panel2.PerformLayout();
			this.SplitContainer2.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)this.FpSpread1).EndInit();
			((System.ComponentModel.ISupportInitialize)this.FpSpread1_Sheet1).EndInit();
			this.TabControl1.ResumeLayout(false);
			this.tabCSharp.ResumeLayout(false);
			this.tabVB.ResumeLayout(false);
			this.ResumeLayout(false);
		}
    }
}
