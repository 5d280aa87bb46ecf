/*
 * Builds a small aged-receivables report in a Spread sheet, with a lavender caption panel above a
 * spreadsheet anchored to the form's edges. On Load, formulas_Load calls InitSpread to size the
 * sheet and fill it with one customer, four invoices and their amounts. It then calls SetFormulas,
 * which adds SUM formulas for the row and column totals. AddAmount writes one amount and gives
 * that cell a two-decimal currency cell type.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.Model;
using FarPoint.Win.Spread.DrawingSpace;
using FarPoint.Win.Spread.CellType;

namespace SpreadWinDemo
{
	public class formulas : System.Windows.Forms.Form
	{
		public formulas()
		{
			InitializeComponent();
		}
		private FarPoint.Win.Spread.FpSpread FpSpread1;
		private FarPoint.Win.Spread.SheetView FpSpread1_Sheet1;
		private System.Windows.Forms.Panel panel1;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Label label2;
		private System.ComponentModel.Container components = null;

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
		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(formulas));
			this.FpSpread1 = new FarPoint.Win.Spread.FpSpread();
			this.FpSpread1_Sheet1 = new FarPoint.Win.Spread.SheetView();
			this.panel1 = new System.Windows.Forms.Panel();
			this.label2 = new System.Windows.Forms.Label();
			this.label1 = new System.Windows.Forms.Label();
			((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.FpSpread1_Sheet1)).BeginInit();
			this.panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// FpSpread1
			// 
		    this.FpSpread1.About = "4.0.2000.2005";
			this.FpSpread1.AccessibleDescription = "";
			this.FpSpread1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.FpSpread1.Location = new System.Drawing.Point(19, 162);
			this.FpSpread1.Name = "FpSpread1";
			this.FpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
																				   this.FpSpread1_Sheet1});
			this.FpSpread1.Size = new System.Drawing.Size(759, 346);
			this.FpSpread1.TabIndex = 0;
			// 
			// FpSpread1_Sheet1
			// 
			this.FpSpread1_Sheet1.Reset();
			this.FpSpread1_Sheet1.SheetName = "Sheet1";
			// 
			// panel1
			// 
			this.panel1.BackColor = System.Drawing.Color.Lavender;
			this.panel1.Controls.Add(this.label2);
			this.panel1.Controls.Add(this.label1);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
			this.panel1.Location = new System.Drawing.Point(0, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(797, 146);
			this.panel1.TabIndex = 2;
			// 
			// label2
			// 
			this.label2.Font = new System.Drawing.Font("宋体", 14.25F, System.Drawing.FontStyle.Underline);
			this.label2.Location = new System.Drawing.Point(19, 16);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(352, 46);
			this.label2.TabIndex = 3;
			this.label2.Text = "公式";
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(76, 62);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(614, 63);
			this.label1.TabIndex = 2;
			this.label1.Text = "通过细胞类型和模型， 公式可以启用 高效和复杂的计算能力。在这种情况下， 这张图组" +
				"装了一个简单报告， 任何更改到数据会自动反映出来。";
			// 
			// formulas
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(6, 15);
			this.ClientSize = new System.Drawing.Size(797, 527);
			this.Controls.Add(this.panel1);
			this.Controls.Add(this.FpSpread1);
			this.Name = "formulas";
			this.Text = "formulas";
			this.Load += new System.EventHandler(this.formulas_Load);
			((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.FpSpread1_Sheet1)).EndInit();
			this.panel1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		private void formulas_Load(object sender, System.EventArgs e)
		{

			// InitSpread runs first, so the sheet already has 6 columns and 5 rows when
			// SetFormulas places totals in row 4 and columns 2 to 5.
			InitSpread();
			SetFormulas();
		}
		/// <summary>
		/// 加入公式
		/// </summary>
		public void SetFormulas()
		{
			// This one currency cell type instance is shared by column 2 and the total row, while
			// each amount cell gets its own instance from AddAmount.
			FarPoint.Win.Spread.CellType.CurrencyCellType currency = new CurrencyCellType();
			this.FpSpread1.AllowUserFormulas = true;

			//Now let's set the formulas for the totals
			currency.DecimalPlaces= 2;
			currency.FixedPoint = true;
			currency.LeadingZero = FarPoint.Win.Spread.CellType.LeadingZero.UseRegional;

			FpSpread1.Sheets[0].Columns[2].CellType = currency;
			// The four-index form addresses the range from row 4, column 2 to row 4, column 5: the
			// total row under the amount columns.
			FpSpread1.Sheets[0].Cells[4,2,4,5].CellType =currency;

			//测试公式
			this.FpSpread1.Sheets[0].Cells[0, 2].Formula = "SUM(D1:F1)";
			// Each of rows 0 to 3 adds its three aged amounts in D to F into column C. For row 0
			// that is 503.20 + 0 + 0 = 503.20.
			this.FpSpread1.Sheets[0].Cells[1, 2].Formula = "SUM(D2:F2)";
			this.FpSpread1.Sheets[0].Cells[2, 2].Formula = "SUM(D3:F3)";
			this.FpSpread1.Sheets[0].Cells[3, 2].Formula = "SUM(D4:F4)";
			// Row 4 (sheet row 5) totals rows 1 to 4 of each column. C5 adds the row totals, so
			// with the sample data it shows 503.20 + 1648.50 + 395.20 + 542.50 = 3089.40.
			this.FpSpread1.Sheets[0].Cells[4, 2].Formula = "SUM(C1:C4)";
			this.FpSpread1.Sheets[0].Cells[4, 3].Formula = "SUM(D1:D4)";
			this.FpSpread1.Sheets[0].Cells[4, 4].Formula = "SUM(E1:E4)";
			this.FpSpread1.Sheets[0].Cells[4, 5].Formula = "SUM(F1:F4)";
		}
		/// <summary>
		/// 初始化spread。
		/// </summary>
		public void InitSpread()
		{
			this.FpSpread1.Sheets[0].ColumnHeader.DefaultStyle.Font= new System.Drawing.Font("宋体",8);
			this.FpSpread1.Sheets[0].RowHeader.DefaultStyle.Font = new System.Drawing.Font("宋体",8);
			this.FpSpread1.Sheets[0].DefaultStyle.Font= new System.Drawing.Font("宋体",8);
		
			// set the dimensions and use two column header rows
		    FpSpread1.Sheets[0].ColumnCount = 6;
		    FpSpread1.Sheets[0].RowCount = 5;
		    // Two header rows let the first row hold the grouped "Aged Receivables" caption and
		    // the second row the day ranges.
		    FpSpread1.Sheets[0].ColumnHeader.RowCount = 2;

			//Create two rows spanning columns in the header.
			//set columns 0, 1 and 2 to span 2 rows
			FpSpread1.Sheets[0].Models.ColumnHeaderSpan.Add(0, 0, 2, 1);
			FpSpread1.Sheets[0].ColumnHeader.Cells[0, 0].Text = "客户";

			// Span arguments are row, column, row count and column count, so (0, 1, 2, 1) makes
			// column 1's header cell cover both header rows.
			FpSpread1.Sheets[0].Models.ColumnHeaderSpan.Add(0, 1, 2, 1);
			FpSpread1.Sheets[0].ColumnHeader.Cells[0, 1].Text = "发票";

			FpSpread1.Sheets[0].Models.ColumnHeaderSpan.Add(0, 2, 2, 1);
			FpSpread1.Sheets[0].ColumnHeader.Cells[0, 2].Text = "总数";

		    //span field 4 - 6 over 3 columns     for header 1
		    //bold italics for the header
		    FpSpread1.Sheets[0].Models.ColumnHeaderSpan.Add(0, 3, 1, 3);
		    // The span added just above stretches this caption over columns 3 to 5, while the
		    // second header row labels each range separately.
		    FpSpread1.Sheets[0].ColumnHeader.Cells[0, 3].Text = "Aged Receivables";
		    FpSpread1.Sheets[0].ColumnHeader.Cells[0, 3].Font = new System.Drawing.Font("宋体", 8, FontStyle.Italic | FontStyle.Bold);

		    //Set header2
		    FpSpread1.Sheets[0].ColumnHeader.Cells[1, 3].Text = "0-30";
		    FpSpread1.Sheets[0].ColumnHeader.Cells[1, 4].Text = "31-60";
		    FpSpread1.Sheets[0].ColumnHeader.Cells[1, 5].Text = "61+";

		    // The customer name spans rows 0 to 3 of column 0, so it covers all four invoices and
		    // leaves row 4 free for totals.
		    FpSpread1.Sheets[0].Models.Span.Add(0, 0, 4, 1);
		    FpSpread1.Sheets[0].Cells[0, 0].Text = "Around the Horn";
		    FpSpread1.Sheets[0].Cells[0, 0].Font = new System.Drawing.Font("宋体", 8, FontStyle.Bold);

		    FpSpread1.Sheets[0].Cells[0, 1].Text = "10365";
		    FpSpread1.Sheets[0].Cells[1, 1].Text = "10507";
		    FpSpread1.Sheets[0].Cells[2, 1].Text = "10535";
		    FpSpread1.Sheets[0].Cells[3, 1].Text = "10573";

		    // Arguments are row, column and amount. Columns 3, 4 and 5 are the 0-30, 31-60 and 61+
		    // buckets.
		    AddAmount(0, 3, 503.20);
		    AddAmount(0, 4, 0.0);
		    AddAmount(0, 5, 0.0);

		    AddAmount(1, 3, 0.0);
		    AddAmount(1, 4, 0.0);
		    AddAmount(1, 5, 1648.50);

		    AddAmount(2, 3, 0.0);
		    AddAmount(2, 4, 395.20);
		    AddAmount(2, 5, 0.0);

		    AddAmount(3, 3, 542.50);
		    AddAmount(3, 4, 0.0);
		    AddAmount(3, 5, 0.0);

		    //set some column widths
		    int w = 83;
		    FpSpread1.Sheets[0].Columns[2].BackColor = Color.NavajoWhite;
		    FpSpread1.Sheets[0].Columns[3, 5].BackColor = Color.Gainsboro;

		    FpSpread1.Sheets[0].Columns[0].Width = 110;
		    FpSpread1.Sheets[0].Columns[1].Width = 65;
		    FpSpread1.Sheets[0].Columns[2].Width = w;
		    FpSpread1.Sheets[0].Columns[3].Width = w;
		    FpSpread1.Sheets[0].Columns[4].Width = w;
		    FpSpread1.Sheets[0].Columns[5].Width = w;

		    //set border for totals
		    FpSpread1.Sheets[0].Cells[4, 2, 4, 5].Border = new FarPoint.Win.LineBorder(Color.Red, 2);
		    FpSpread1.Sheets[0].Cells[4, 2].Border = new FarPoint.Win.LineBorder(Color.Red, 2);
		}

		public void AddAmount(int row, int col, double amt)
		{
		    // The value is stored as a double, so the SUM formulas read it as a number. The
		    // currency type only shows it with two fixed decimals.
		    FpSpread1.Sheets[0].Cells[row, col].Value = amt;
			CurrencyCellType ct = new CurrencyCellType();
			ct.DecimalPlaces = 2;
			ct.FixedPoint = true;
			ct.LeadingZero = FarPoint.Win.Spread.CellType.LeadingZero.UseRegional;
			FpSpread1.Sheets[0].Cells[row, col].CellType = ct;
		}

	}
}
