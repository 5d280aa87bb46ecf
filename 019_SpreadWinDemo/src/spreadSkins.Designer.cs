using System.Windows.Forms;
using FarPoint.Win;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.CellType;

namespace SpreadWinDemo
{
	public partial class spreadSkins : Form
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
		internal System.Windows.Forms.Panel Panel1;
		internal System.Windows.Forms.Label Label2;
		internal System.Windows.Forms.Label Label1;
		internal System.Windows.Forms.GroupBox GroupBox1;
		internal System.Windows.Forms.Button Button1;
		internal System.Windows.Forms.ListBox ListBox1;
		internal FarPoint.Win.Spread.FpSpread FpSpread1;
		internal FarPoint.Win.Spread.SheetView FpSpread1_Sheet1;

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(spreadSkins));
			this.Panel1 = new System.Windows.Forms.Panel();
			this.Label2 = new System.Windows.Forms.Label();
			this.Label1 = new System.Windows.Forms.Label();
			this.GroupBox1 = new System.Windows.Forms.GroupBox();
			this.Button1 = new System.Windows.Forms.Button();
			this.ListBox1 = new System.Windows.Forms.ListBox();
			this.FpSpread1 = new FarPoint.Win.Spread.FpSpread();
			this.FpSpread1_Sheet1 = new FarPoint.Win.Spread.SheetView();
			this.Panel1.SuspendLayout();
			this.GroupBox1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.FpSpread1).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.FpSpread1_Sheet1).BeginInit();
			this.SuspendLayout();
			// 
			// Panel1
			// 
			this.Panel1.BackColor = System.Drawing.Color.Lavender;
			this.Panel1.Controls.Add(this.Label2);
			this.Panel1.Controls.Add(this.Label1);
			this.Panel1.Dock = DockStyle.Top;
			this.Panel1.Location = new System.Drawing.Point(0, 0);
			this.Panel1.Name = "Panel1";
			this.Panel1.Size = new System.Drawing.Size(1052, 157);
			this.Panel1.TabIndex = 1;
			// 
			// Label2
			// 
			this.Label2.Location = new System.Drawing.Point(188, 50);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(718, 96);
			this.Label2.TabIndex = 1;
			this.Label2.Text = resources.GetString("Label2.Text");
			// 
			// Label1
			// 
			this.Label1.Font = new System.Drawing.Font("宋体", 13.8f, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.Label1.Location = new System.Drawing.Point(25, 22);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(164, 43);
			this.Label1.TabIndex = 0;
			this.Label1.Text = "Spread 皮肤";
			// 
			// GroupBox1
			// 
			this.GroupBox1.Controls.Add(this.Button1);
			this.GroupBox1.Controls.Add(this.ListBox1);
			this.GroupBox1.Location = new System.Drawing.Point(753, 198);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new System.Drawing.Size(240, 311);
			this.GroupBox1.TabIndex = 6;
			this.GroupBox1.TabStop = false;
			this.GroupBox1.Text = "Spread皮肤";
			// 
			// Button1
			// 
			this.Button1.Location = new System.Drawing.Point(58, 264);
			this.Button1.Name = "Button1";
			this.Button1.Size = new System.Drawing.Size(115, 32);
			this.Button1.TabIndex = 4;
			this.Button1.Text = "自定义皮肤";
			this.Button1.UseVisualStyleBackColor = true;
			this.Button1.Click += new System.EventHandler(this.Button1_Click);
			// 
			// ListBox1
			// 
			this.ListBox1.FormattingEnabled = true;
			this.ListBox1.ItemHeight = 16;
			this.ListBox1.Location = new System.Drawing.Point(16, 21);
			this.ListBox1.Name = "ListBox1";
			this.ListBox1.Size = new System.Drawing.Size(203, 228);
			this.ListBox1.TabIndex = 3;
			this.ListBox1.SelectedIndexChanged += new System.EventHandler(this.ListBox1_SelectedIndexChanged);
			// 
			// FpSpread1
			// 
			this.FpSpread1.About = "4.0.2000.2005";
			this.FpSpread1.AccessibleDescription = @"";
			this.FpSpread1.Location = new System.Drawing.Point(61, 198);
			this.FpSpread1.Name = "FpSpread1";
			this.FpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] { this.FpSpread1_Sheet1 });
			this.FpSpread1.Size = new System.Drawing.Size(676, 311);
			this.FpSpread1.TabIndex = 5;
			// 
			// FpSpread1_Sheet1
			// 
			this.FpSpread1_Sheet1.Reset();
			this.FpSpread1_Sheet1.SheetName = "Sheet1";
			// 
			// spreadSkins
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(8f, 16f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(1052, 624);
			this.Controls.Add(this.GroupBox1);
			this.Controls.Add(this.FpSpread1);
			this.Controls.Add(this.Panel1);
			this.Name = "spreadSkins";
			this.Text = "Spread皮肤";
			this.Load += new System.EventHandler(this.spreadSkins_Load);
			this.Panel1.ResumeLayout(false);
			this.GroupBox1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)this.FpSpread1).EndInit();
			((System.ComponentModel.ISupportInitialize)this.FpSpread1_Sheet1).EndInit();
			this.ResumeLayout(false);
		}
    }
}
