/*
 * Shows a spreadsheet that demonstrates merged cells. On load the sheet is cut to five rows. Then
 * one column-header cell and two data cells each get a span, a caption, centered alignment and a
 * beige-and-navy style. Span_Load calls InitSpread before AddSpans, so every row a span reaches
 * already exists when that span is added.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using FarPoint.Win.Spread;

namespace SpreadWinDemo
{
	public class Span : Form
	{
        private FarPoint.Win.Spread.FpSpread FpSpread1;
        private FarPoint.Win.Spread.SheetView FpSpread1_Sheet1;
		private Panel panel1;
		internal Label label2;
		private Label label1;
		private System.ComponentModel.Container components;

		public Span()
		{
			//This call is required by the Windows Form Designer.
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing ) {
            if( disposing ) {
                if (components != null) {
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
		private void InitializeComponent() {
			this.FpSpread1 = new FarPoint.Win.Spread.FpSpread();
			this.FpSpread1_Sheet1 = new FarPoint.Win.Spread.SheetView();
			this.panel1 = new Panel();
			this.label1 = new Label();
			this.label2 = new Label();
			((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.FpSpread1_Sheet1)).BeginInit();
			this.panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// FpSpread1
			// 
            this.FpSpread1.About = "4.0.2000.2005";
			this.FpSpread1.AccessibleDescription = @"";
			this.FpSpread1.Anchor = ((AnchorStyles.Top | AnchorStyles.Bottom) 
				| AnchorStyles.Left)
				| AnchorStyles.Right;
			this.FpSpread1.Location = new System.Drawing.Point(19, 189);
			this.FpSpread1.Name = "FpSpread1";
			this.FpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
																				   this.FpSpread1_Sheet1});
			this.FpSpread1.Size = new System.Drawing.Size(745, 330);
			this.FpSpread1.TabIndex = 1;
			// 
			// FpSpread1_Sheet1
			// 
			this.FpSpread1_Sheet1.Reset();
			this.FpSpread1_Sheet1.SheetName = "Sheet1";
			// 
			// panel1
			// 
			this.panel1.BackColor = System.Drawing.Color.Lavender;
			this.panel1.Controls.Add(this.label1);
			this.panel1.Controls.Add(this.label2);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
			this.panel1.Location = new System.Drawing.Point(0, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(783, 133);
			this.panel1.TabIndex = 2;
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(146, 48);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(503, 61);
			this.label1.TabIndex = 5;
			this.label1.Text = "你可以把单元格合并为一个大单元格。这就叫单元格跨度(Span)。您可以在表头和单元格区域合并单元格。";
			this.label1.Click += new System.EventHandler(this.label1_Click_1);
			// 
			// label2
			// 
			this.label2.Font = new Font("宋体", 13.8f, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Underline)), System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.label2.Location = new System.Drawing.Point(12, 20);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(288, 28);
			this.label2.TabIndex = 4;
			this.label2.Text = "跨度";
			// 
			// Span
			// 
            this.AutoScaleBaseSize = new System.Drawing.Size(6, 15);
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(783, 534);
			this.Controls.Add(this.panel1);
			this.Controls.Add(this.FpSpread1);
			this.Name = "Span";
			this.Text = "Span";
			this.Load += new System.EventHandler(this.Span_Load);
			((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.FpSpread1_Sheet1)).EndInit();
			this.panel1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		private void Span_Load(object sender, System.EventArgs e) {
			// This function adds cell spans to cells in the header and in the display to create the column and row spans.
			InitSpread();
			AddSpans();
		}

		
		/// <summary>
		/// Five rows give indices 0 to 4. That is just enough for the two-row span that starts at
		/// row 3 and ends at row 4.
		/// </summary>
		public void InitSpread()
		{
			FpSpread1.Sheets[0].RowCount = 5;
		}

		/// <summary>
		/// Each span is keyed by its top-left cell. The text, alignment and style for a span are
		/// all set on that same cell.
		/// </summary>
		public void AddSpans()
		{
			// Create a one row by two column span
			FpSpread1.Sheets[0].Cells[1, 0].Text = "列跨度";
			FpSpread1.Sheets[0].Cells[1, 0].HorizontalAlignment =CellHorizontalAlignment.Center;
			// Create a two row by one column span
			FpSpread1.Sheets[0].Cells[3, 2].Text = "行跨度";
			FpSpread1.Sheets[0].Cells[3, 2].HorizontalAlignment = CellHorizontalAlignment.Center;

			// Create a one row by two column header span
			FpSpread1.Sheets[0].Models.ColumnHeaderSpan.Add(0, 1, 1, 2);
			// The header caption goes into cell (0, 1), where the header span added just above
			// starts; that span covers columns 1 and 2 of header row 0.
			FpSpread1.Sheets[0].ColumnHeader.Cells[0, 1].Text = "页眉跨度";
			// Apply these spans
			FpSpread1.Sheets[0].Models.Span.Add(1, 0, 1, 2);
			// Arguments are row, column, row count and column count, so this span covers rows 3
			// and 4 in column 2, starting at the cell that holds the row-span caption.
			FpSpread1.Sheets[0].Models.Span.Add(3, 2, 2, 1);

			// A single StyleInfo is built here and set as the direct style of the header span cell
			// and of both data span cells.
			StyleInfo styleInfo = new StyleInfo();
			styleInfo.BackColor = Color.Beige;
			styleInfo.ForeColor = Color.Navy;
			// Apply the style
			FpSpread1.Sheets[0].Models.ColumnHeaderStyle.SetDirectInfo(0, 1, styleInfo);
			FpSpread1.Sheets[0].Models.Style.SetDirectInfo(1, 0, styleInfo);
			FpSpread1.Sheets[0].Models.Style.SetDirectInfo(3, 2, styleInfo);
			
		}

		private void label1_Click(object sender, System.EventArgs e) {
		
		}

		private void label1_Click_1(object sender, System.EventArgs e) {
		
		}

	}
}
