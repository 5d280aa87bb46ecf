/*
 * Builds a four-sheet spreadsheet form with three customer receivables sheets and a totals sheet,
 * then sizes the grid to fit its cells. The Load handler calls InitSpread first, which creates and
 * names the sheets, sets up the headers and fills in the amounts. It then calls SetFormulas, which
 * adds per-row and per-column SUM formulas and cross-sheet totals, and registers the TAXVALUE
 * custom function on the totals sheet. SetFormulas depends on that order, because it indexes
 * Sheets[3] and uses the sheet names that InitSpread assigns. TaxValueFunctionInfo is the
 * calculation-engine function that TAXVALUE calls.
 */
using System;


using System.ComponentModel;

using System.Drawing;


using System.Windows.Forms;

using FarPoint.Win.Spread;

using FarPoint.Win.Spread.CellType;

using FarPoint.CalcEngine;
namespace FarPoint.Win.ResourcePortal
{
	/// <summary>
	/// Summary description for formulas.
	/// </summary>

	public class formulas : System.Windows.Forms.Form
	{
		/// <summary>
		/// Designer container, released in Dispose only when it is non-null.
		/// </summary>
		private System.ComponentModel.IContainer components;
		private FarPoint.Win.Spread.FpSpread fpSpread1;
		/// <summary>
		/// Sheet added to fpSpread1 in InitializeComponent; InitSpread later raises the sheet count
		/// to four.
		/// </summary>
		private FarPoint.Win.Spread.SheetView fpSpread1_Sheet1;
		private System.Windows.Forms.Panel Panel1;
		private System.Windows.Forms.Label Label2;
		private System.Windows.Forms.Label Label1;

		public formulas()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			// Runs after InitializeComponent so that Panel1, Label1 and Label2 already exist when
			// they are passed in.
			LayoutHelper.RelayoutPanel(Panel1, Label1, Label2);
		}

		/// <summary>
		/// Attached to the form's Load event in InitializeComponent; the spread is filled before
		/// its pixel size is measured.
		/// </summary>
		private void formulas_Load(object sender, System.EventArgs e)
		{
			InitSpread();
			SetFormulas();


			// Despite the names, h accumulates total width and w_height total height, while w is
			// only the loop index reused by both loops.
			int w = 0;
			int h = 0;
			int w_height = 0;

			//width
			for (w = 0; w <= fpSpread1.Sheets[0].ColumnCount - 1; w++)
			{
				// Five columns on sheet 0: 65 + 4 × 83 = 397 pixels before the row header width is
				// added.
				h += (int)(fpSpread1.Sheets[0].Columns[w].Width);
			}
			h += (int)(fpSpread1.Sheets[0].RowHeader.Columns[0].Width);

			//height
			for (w = 0; w <= fpSpread1.Sheets[0].RowCount - 1; w++)
			{
				// Adds the heights of all five data rows; only the first column header row is
				// added below.
				w_height += (int)(fpSpread1.Sheets[0].Rows[w].Height);
			}

			// The final sizes add fixed margins of 80 and 140 pixels to the measured cell extents.
			w_height += (int)(fpSpread1.Sheets[0].ColumnHeader.Rows[0].Height);

			//Adjust height
			fpSpread1.Height = w_height + 80;
			//Adjust width
			fpSpread1.Width = h + 140;
		}
		/// <summary>
		/// Formulas use A1 notation, where column B is index 1 and row 1 is index 0, so Cells[0, 1]
		/// is B1 and Cells[4, 1] is B5.
		/// </summary>
		public void SetFormulas()
		{
			// currency format for the totals column
			CurrencyCellType aCurrency = new CurrencyCellType();
			// Lets the user type formulas into cells as well as having them set in code.
			fpSpread1.AllowUserFormulas = true;
			// One CurrencyCellType instance, with two fixed decimals, is shared by the Total Due
			// column and the totals row of all four sheets.
			aCurrency.DecimalPlaces = 2;
			aCurrency.FixedPoint = true;
			aCurrency.LeadingZero = FarPoint.Win.Spread.CellType.LeadingZero.UseRegional;


			// assign formulas
			for (int zz = 0; zz < 3; zz++)
			{
				// The column-level type formats the formula cells in column B, which AddAmount
				// never touches.
				fpSpread1.Sheets[zz].Columns[1].CellType = aCurrency;
				// Covers the range from row 4, column 1 to row 4, column 4, which is the totals
				// row B5:E5.
				fpSpread1.Sheets[zz].Cells[4, 1, 4, 4].CellType = aCurrency;

				// Rows 0–3 of B total their own aging buckets C:E; for CustomerA row 0 that is
				// 503.20 + 0 + 0 = 503.20.
				fpSpread1.Sheets[zz].Cells[0, 1].Formula = "SUM(C1:E1)";
				fpSpread1.Sheets[zz].Cells[1, 1].Formula = "SUM(C2:E2)";
				fpSpread1.Sheets[zz].Cells[2, 1].Formula = "SUM(C3:E3)";
				fpSpread1.Sheets[zz].Cells[3, 1].Formula = "SUM(C4:E4)";
				// B5 adds the four row totals, while C5:E5 add each aging column down rows 1–4.
				fpSpread1.Sheets[zz].Cells[4, 1].Formula = "SUM(B1:B4)";
				fpSpread1.Sheets[zz].Cells[4, 2].Formula = "SUM(C1:C4)";
				fpSpread1.Sheets[zz].Cells[4, 3].Formula = "SUM(D1:D4)";
				fpSpread1.Sheets[zz].Cells[4, 4].Formula = "SUM(E1:E4)";

				// Each Note repeats its cell's formula text so the formula can be seen on the
				// cell.
				fpSpread1.Sheets[zz].Cells[0, 1].Note = "SUM(C1:E1)";
				fpSpread1.Sheets[zz].Cells[1, 1].Note = "SUM(C2:E2)";
				fpSpread1.Sheets[zz].Cells[2, 1].Note = "SUM(C3:E3)";
				fpSpread1.Sheets[zz].Cells[3, 1].Note = "SUM(C4:E4)";
				fpSpread1.Sheets[zz].Cells[4, 1].Note = "SUM(B1:B4)";
				fpSpread1.Sheets[zz].Cells[4, 2].Note = "SUM(C1:C4)";
				fpSpread1.Sheets[zz].Cells[4, 3].Note = "SUM(D1:D4)";
				fpSpread1.Sheets[zz].Cells[4, 4].Note = "SUM(E1:E4)";

				// freeze the totals row
				fpSpread1.Sheets[zz].FrozenTrailingRowCount = 1;
				// Keeps the last row, row index 4, pinned at the bottom of the view.
				fpSpread1.Sheets[zz].FrozenTrailingRowCount = 1;
			}

			// fill the totals sheet
			fpSpread1.Sheets[3].Columns[1].CellType = aCurrency;
			// The totals sheet gets the same formatting, but its formulas read other sheets by
			// name instead of summing local ranges.
			fpSpread1.Sheets[3].Cells[4, 1, 4, 4].CellType = aCurrency;

			// Each B cell on the totals sheet adds the C:E cells of one row across all three
			// customer sheets.
			fpSpread1.Sheets[3].Cells[0, 1].Formula = "SUM(CustomerA!C1, CustomerA!D1, CustomerA!E1, CustomerB!C1,CustomerB!D1,CustomerB!E1, CustomerC!C1,CustomerC!D1,CustomerC!E1)";
			fpSpread1.Sheets[3].Cells[1, 1].Formula = "SUM(CustomerA!C2, CustomerA!D2, CustomerA!E2,CustomerB!C2, CustomerB!D2, CustomerB!E2,CustomerC!C2, CustomerC!D2, CustomerC!E2)";
			fpSpread1.Sheets[3].Cells[2, 1].Formula = "SUM(CustomerA!C3, CustomerA!D3, CustomerA!E3,CustomerB!C3, CustomerB!D3, CustomerB!E3,CustomerC!C3, CustomerC!D3, CustomerC!E3)";
			fpSpread1.Sheets[3].Cells[3, 1].Formula = "SUM(CustomerA!C4, CustomerA!D4, CustomerA!E4,CustomerB!C4, CustomerB!D4, CustomerB!E4,CustomerC!C4, CustomerC!D4, CustomerC!E4)";
			// B5 on the totals sheet adds column B of all three customer sheets; with the sample
			// amounts this is 3089.40 + 2933.01 + 3405.30 = 9427.71.
			fpSpread1.Sheets[3].Cells[4, 1].Formula = "SUM(CustomerA!B1, CustomerA!B2, CustomerA!B3, CustomerA!B4, CustomerB!B1, CustomerB!B2, CustomerB!B3, CustomerB!B4,CustomerC!B1, CustomerC!B2, CustomerC!B3, CustomerC!B4)";
			fpSpread1.Sheets[3].Cells[4, 2].Formula = "SUM(CustomerA!C1, CustomerA!C2, CustomerA!C3, CustomerA!C4, CustomerB!C1, CustomerB!C2, CustomerB!C3, CustomerB!C4,CustomerC!C1, CustomerC!C2, CustomerC!C3, CustomerC!C4)";
			fpSpread1.Sheets[3].Cells[4, 3].Formula = "SUM(CustomerA!D1, CustomerA!D2, CustomerA!D3, CustomerA!D4, CustomerB!D1, CustomerB!D2, CustomerB!D3, CustomerB!D4,CustomerC!D1, CustomerC!D2, CustomerC!D3, CustomerC!D4)";
			fpSpread1.Sheets[3].Cells[4, 4].Formula = "SUM(CustomerA!E1, CustomerA!E2, CustomerA!E3, CustomerA!E4, CustomerB!E1, CustomerB!E2, CustomerB!E3, CustomerB!E4,CustomerC!E1, CustomerC!E2, CustomerC!E3, CustomerC!E4)";

			// Each C:E cell adds the same cell from the three customer sheets, so the grid mirrors
			// their layout.
			fpSpread1.Sheets[3].Cells[0, 2].Formula = "SUM(CustomerA!C1, CustomerB!C1, CustomerC!C1)";
			fpSpread1.Sheets[3].Cells[0, 3].Formula = "SUM(CustomerA!D1, CustomerB!D1, CustomerC!D1)";
			fpSpread1.Sheets[3].Cells[0, 4].Formula = "SUM(CustomerA!E1, CustomerB!E1, CustomerC!E1)";
			fpSpread1.Sheets[3].Cells[1, 2].Formula = "SUM(CustomerA!C2, CustomerB!C2, CustomerC!C2)";
			fpSpread1.Sheets[3].Cells[1, 3].Formula = "SUM(CustomerA!D2, CustomerB!D2, CustomerC!D2)";
			fpSpread1.Sheets[3].Cells[1, 4].Formula = "SUM(CustomerA!E2, CustomerB!E2, CustomerC!E2)";
			fpSpread1.Sheets[3].Cells[2, 2].Formula = "SUM(CustomerA!C3, CustomerB!C3, CustomerC!C3)";
			fpSpread1.Sheets[3].Cells[2, 3].Formula = "SUM(CustomerA!D3, CustomerB!D3, CustomerC!D3)";
			fpSpread1.Sheets[3].Cells[2, 4].Formula = "SUM(CustomerA!E3, CustomerB!E3, CustomerC!E3)";
			fpSpread1.Sheets[3].Cells[3, 2].Formula = "SUM(CustomerA!C4, CustomerB!C4, CustomerC!C4)";
			fpSpread1.Sheets[3].Cells[3, 3].Formula = "SUM(CustomerA!D4, CustomerB!D4, CustomerC!D4)";
			fpSpread1.Sheets[3].Cells[3, 4].Formula = "SUM(CustomerA!E4, CustomerB!E4, CustomerC!E4)";
			fpSpread1.Sheets[3].Cells[0, 2].Note = "SUM(CustomerA!C1, CustomerB!C1, CustomerC!C1)";
			fpSpread1.Sheets[3].Cells[0, 3].Note = "SUM(CustomerA!D1, CustomerB!D1, CustomerC!D1)";
			fpSpread1.Sheets[3].Cells[0, 4].Note = "SUM(CustomerA!E1, CustomerB!E1, CustomerC!E1)";
			fpSpread1.Sheets[3].Cells[1, 2].Note = "SUM(CustomerA!C2, CustomerB!C2, CustomerC!C2)";
			fpSpread1.Sheets[3].Cells[1, 3].Note = "SUM(CustomerA!D2, CustomerB!D2, CustomerC!D2)";
			fpSpread1.Sheets[3].Cells[1, 4].Note = "SUM(CustomerA!E2, CustomerB!E2, CustomerC!E2)";
			fpSpread1.Sheets[3].Cells[2, 2].Note = "SUM(CustomerA!C3, CustomerB!C3, CustomerC!C3)";
			fpSpread1.Sheets[3].Cells[2, 3].Note = "SUM(CustomerA!D3, CustomerB!D3, CustomerC!D3)";
			fpSpread1.Sheets[3].Cells[2, 4].Note = "SUM(CustomerA!E3, CustomerB!E3, CustomerC!E3)";
			fpSpread1.Sheets[3].Cells[3, 2].Note = "SUM(CustomerA!C4, CustomerB!C4, CustomerC!C4)";
			fpSpread1.Sheets[3].Cells[3, 3].Note = "SUM(CustomerA!D4, CustomerB!D4, CustomerC!D4)";
			fpSpread1.Sheets[3].Cells[3, 4].Note = "SUM(CustomerA!E4, CustomerB!E4, CustomerC!E4)";

			// TAXVALUE is registered only on this sheet, so the customer sheets cannot call it.
			fpSpread1.Sheets[3].AddCustomFunction(new TaxValueFunctionInfo());
			// A5 takes the grand total in B5 and the rate in A2; with the sample data this is
			// 9427.71 − 9427.71 × 0.15 = 8013.5535.
			fpSpread1.Sheets[3].Cells[4, 0].Formula = "TAXVALUE(B5, A2)";
			fpSpread1.Sheets[3].Cells[4, 0].Note = "TAXVALUE(B5, A2)";
			// Column A of the totals sheet holds a label in A1, the rate in A2 and the result in
			// A5, which is why InitSpread leaves this sheet's Invoice header blank.
			fpSpread1.Sheets[3].Cells[1, 0].Value = 0.15;
			fpSpread1.Sheets[3].Cells[0, 0].Text = "Tax Rate";
			// The Notes for the B cells are set here, after the custom function, and follow the
			// same pattern as the other sheets.
			fpSpread1.Sheets[3].Cells[0, 1].Note = "SUM(CustomerA!C1, CustomerA!D1, CustomerA!E1, CustomerB!C1,CustomerB!D1,CustomerB!E1, CustomerC!C1,CustomerC!D1,CustomerC!E1)";
			fpSpread1.Sheets[3].Cells[1, 1].Note = "SUM(CustomerA!C2, CustomerA!D2, CustomerA!E2,CustomerB!C2, CustomerB!D2, CustomerB!E2,CustomerC!C2, CustomerC!D2, CustomerC!E2)";
			fpSpread1.Sheets[3].Cells[2, 1].Note = "SUM(CustomerA!C3, CustomerA!D3, CustomerA!E3,CustomerB!C3, CustomerB!D3, CustomerB!E3,CustomerC!C3, CustomerC!D3, CustomerC!E3)";
			fpSpread1.Sheets[3].Cells[3, 1].Note = "SUM(CustomerA!C4, CustomerA!D4, CustomerA!E4,CustomerB!C4, CustomerB!D4, CustomerB!E4,CustomerC!C4, CustomerC!D4, CustomerC!E4)";
			fpSpread1.Sheets[3].Cells[4, 1].Note = "SUM(CustomerA!B1, CustomerA!B2, CustomerA!B3, CustomerA!B4, CustomerB!B1, CustomerB!B2, CustomerB!B3, CustomerB!B4,CustomerC!B1, CustomerC!B2, CustomerC!B3, CustomerC!B4)";
			fpSpread1.Sheets[3].Cells[4, 2].Note = "SUM(CustomerA!C1, CustomerA!C2, CustomerA!C3, CustomerA!C4, CustomerB!C1, CustomerB!C2, CustomerB!C3, CustomerB!C4,CustomerC!C1, CustomerC!C2, CustomerC!C3, CustomerC!C4)";
			fpSpread1.Sheets[3].Cells[4, 3].Note = "SUM(CustomerA!D1, CustomerA!D2, CustomerA!D3, CustomerA!D4, CustomerB!D1, CustomerB!D2, CustomerB!D3, CustomerB!D4,CustomerC!D1, CustomerC!D2, CustomerC!D3, CustomerC!D4)";
			fpSpread1.Sheets[3].Cells[4, 4].Note = "SUM(CustomerA!E1, CustomerA!E2, CustomerA!E3, CustomerA!E4, CustomerB!E1, CustomerB!E2, CustomerB!E3, CustomerB!E4,CustomerC!E1, CustomerC!E2, CustomerC!E3, CustomerC!E4)";

			fpSpread1.Sheets[3].FrozenTrailingRowCount = 1;
		}

		/// <summary>
		/// Must run before SetFormulas, since it creates the sheets that SetFormulas indexes and
		/// sets the names its cross-sheet references use.
		/// </summary>
		public void InitSpread()
		{
			// Hides the tab for adding new sheets, so the sheet count stays at four.
			fpSpread1.TabStripInsertTab = false;
			fpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always;
			// Raising the count to four gives indexes 0–3, which every later call uses.
			fpSpread1.Sheets.Count = 4;
			fpSpread1.Sheets[0].SheetName = "CustomerA";
			fpSpread1.Sheets[1].SheetName = "CustomerB";
			fpSpread1.Sheets[2].SheetName = "CustomerC";
			fpSpread1.Sheets[3].SheetName = "Totals Sheet";
			for (int i = 0; i <= 3; i++)
			{
				fpSpread1.Sheets[i].ColumnHeader.DefaultStyle.Font = new Font("宋体", 8);
				fpSpread1.Sheets[i].RowHeader.DefaultStyle.Font = new Font("宋体", 8);
				fpSpread1.Sheets[i].DefaultStyle.Font = new Font("宋体", 8);
				fpSpread1.Sheets[i].ColumnCount = 5;
				fpSpread1.Sheets[i].RowCount = 5;
				// Two header rows let the aging columns share one title with sub-labels
				// underneath.
				fpSpread1.Sheets[i].ColumnHeader.RowCount = 2;

				// Build column headers

				fpSpread1.Sheets[i].Models.ColumnHeaderSpan.Add(0, 0, 2, 1);
				// On the totals sheet, column 0 holds the tax rate and result rather than invoice
				// numbers, so its header is left empty.
				if (i != 3)
				{
					fpSpread1.Sheets[i].ColumnHeader.Cells[0, 0].Text = "Invoice";
				}
				// Invoice and Total Due each span both header rows (two rows, one column), while
				// Aged Receivables spans one row across columns 2–4.
				fpSpread1.Sheets[i].Models.ColumnHeaderSpan.Add(0, 1, 2, 1);
				fpSpread1.Sheets[i].ColumnHeader.Cells[0, 1].Text = "Total Due";
				fpSpread1.Sheets[i].Models.ColumnHeaderSpan.Add(0, 2, 1, 3);
				fpSpread1.Sheets[i].ColumnHeader.Cells[0, 2].Text = "Aged Receivables";
				fpSpread1.Sheets[i].ColumnHeader.Cells[0, 2].Font = new Font("宋体", 8, FontStyle.Bold | FontStyle.Italic);
				fpSpread1.Sheets[i].ColumnHeader.Cells[1, 2].Text = "0-30";
				fpSpread1.Sheets[i].ColumnHeader.Cells[1, 3].Text = "31-60";
				fpSpread1.Sheets[i].ColumnHeader.Cells[1, 4].Text = "61+";

				int z;
				// Common width in pixels for columns 1–4.
				z = 83;
				// set colors
				fpSpread1.Sheets[i].Columns[1].BackColor = Color.NavajoWhite;
				// The range Columns[2, 4] covers columns 2 through 4, which are the aging buckets.
				fpSpread1.Sheets[i].Columns[2, 4].BackColor = Color.Gainsboro;
				// set column width
				fpSpread1.Sheets[i].Columns[0].Width = 65;
				fpSpread1.Sheets[i].Columns[1].Width = z;
				fpSpread1.Sheets[i].Columns[2].Width = z;
				fpSpread1.Sheets[i].Columns[3].Width = z;
				fpSpread1.Sheets[i].Columns[4].Width = z;

				//Row Total border
				fpSpread1.Sheets[i].Cells[4, 1, 4, 4].Border = new LineBorder(Color.Red, 2);
				// A red two-pixel border marks the totals row, matching the row that SetFormulas
				// freezes.
				fpSpread1.Sheets[i].Cells[4, 1].Border = new LineBorder(Color.Red, 2);
			}
			// build worksheet 0
			fpSpread1.Sheets[0].Cells[0, 0].Text = "10365";
			// Column 0 gets invoice numbers as text, so they are not formatted as currency and no
			// formula reads them.
			fpSpread1.Sheets[0].Cells[1, 0].Text = "10507";
			fpSpread1.Sheets[0].Cells[2, 0].Text = "10535";
			fpSpread1.Sheets[0].Cells[3, 0].Text = "10573";
			// Every row has exactly one nonzero aging bucket; the other cells are set to 0
			// explicitly.
			AddAmount(0, 0, 2, 503.20);
			AddAmount(0, 0, 3, 0);
			AddAmount(0, 0, 4, 0);
			AddAmount(0, 1, 2, 0);
			AddAmount(0, 1, 3, 0);
			AddAmount(0, 1, 4, 1648.50);
			AddAmount(0, 2, 2, 0);
			AddAmount(0, 2, 3, 395.20);
			AddAmount(0, 2, 4, 0);
			AddAmount(0, 3, 2, 542.50);
			AddAmount(0, 3, 3, 0);
			AddAmount(0, 3, 4, 0);

			// build worksheet 1
			fpSpread1.Sheets[1].Cells[0, 0].Text = "11365";
			fpSpread1.Sheets[1].Cells[1, 0].Text = "11507";
			fpSpread1.Sheets[1].Cells[2, 0].Text = "11535";
			fpSpread1.Sheets[1].Cells[3, 0].Text = "11573";
			AddAmount(1, 0, 2, 801.30);
			AddAmount(1, 0, 3, 0);
			AddAmount(1, 0, 4, 0);
			AddAmount(1, 1, 2, 0);
			AddAmount(1, 1, 3, 0);
			AddAmount(1, 1, 4, 1234.90);
			AddAmount(1, 2, 2, 0);
			AddAmount(1, 2, 3, 295.60);
			AddAmount(1, 2, 4, 0);
			AddAmount(1, 3, 2, 601.21);
			AddAmount(1, 3, 3, 0);
			AddAmount(1, 3, 4, 0);

			// build worksheet 2
			fpSpread1.Sheets[2].Cells[0, 0].Text = "12365";
			fpSpread1.Sheets[2].Cells[1, 0].Text = "12507";
			fpSpread1.Sheets[2].Cells[2, 0].Text = "12535";
			fpSpread1.Sheets[2].Cells[3, 0].Text = "12573";
			AddAmount(2, 0, 2, 432.90);
			AddAmount(2, 0, 3, 0);
			AddAmount(2, 0, 4, 0);
			AddAmount(2, 1, 2, 0);
			AddAmount(2, 1, 3, 0);
			AddAmount(2, 1, 4, 2005.30);
			AddAmount(2, 2, 2, 0);
			AddAmount(2, 2, 3, 291.70);
			AddAmount(2, 2, 4, 0);
			AddAmount(2, 3, 2, 675.40);
			AddAmount(2, 3, 3, 0);
			AddAmount(2, 3, 4, 0);
		}

		/// <summary>
		/// Sets a numeric value and then gives that single cell its own currency type with two
		/// fixed decimals; sheet, row and column are indexes starting at 0.
		/// </summary>
		public void AddAmount(int sheet, int row, int col, double amt)
		{
			CurrencyCellType currency = new CurrencyCellType();
			fpSpread1.Sheets[sheet].Cells[row, col].Value = amt;
			currency.DecimalPlaces = 2;
			currency.FixedPoint = true;
			currency.LeadingZero = FarPoint.Win.Spread.CellType.LeadingZero.UseRegional;
			fpSpread1.Sheets[sheet].Cells[row, col].CellType = currency;
		}
		/// <summary>
		/// Custom calculation-engine function that returns a value reduced by a tax rate.
		/// </summary>
		public class TaxValueFunctionInfo : FunctionInfo
		{
			/// <summary>
			/// This is the name that formula text uses, as in TAXVALUE(B5, A2).
			/// </summary>
			public override string Name
			{
				get
				{
					return "TAXVALUE";
				}
			}
			/// <summary>
			/// With MinArgs 1 and MaxArgs 2, calls with zero or more than two arguments fall
			/// outside the declared range.
			/// </summary>
			public override int MinArgs
			{
				get
				{
					return 1;
				}
			}
			public override int MaxArgs
			{
				get
				{
					return 2;
				}
			}
			public override object Evaluate(object[] args)
			{
				double x = CalcConvert.ToDouble(args[0]);
				double tax = (args.Length > 1) ? CalcConvert.ToDouble(args[1]) : 0.15;
				return x - (x * tax);
			}
		}

		/// <summary>
		/// Disposes the designer container only on explicit disposal, then lets the base form
		/// release its own resources.
		/// </summary>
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
			this.fpSpread1 = new FarPoint.Win.Spread.FpSpread();
			this.fpSpread1_Sheet1 = new FarPoint.Win.Spread.SheetView();
			this.Panel1 = new System.Windows.Forms.Panel();
			this.Label2 = new System.Windows.Forms.Label();
			this.Label1 = new System.Windows.Forms.Label();
			((System.ComponentModel.ISupportInitialize)(this.fpSpread1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.fpSpread1_Sheet1)).BeginInit();
			this.Panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// fpSpread1
			// 
			this.fpSpread1.AccessibleDescription = "";
			this.fpSpread1.Location = new System.Drawing.Point(3, 106);
			this.fpSpread1.Name = "fpSpread1";
			this.fpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
            this.fpSpread1_Sheet1});
			this.fpSpread1.Size = new System.Drawing.Size(745, 528);
			this.fpSpread1.TabIndex = 13;

			// 
			// fpSpread1_Sheet1
			// 
			this.fpSpread1_Sheet1.Reset();
			this.fpSpread1_Sheet1.SheetName = "Sheet1";
			// 
			// Panel1
			// 
			this.Panel1.BackColor = System.Drawing.Color.Lavender;
			this.Panel1.Controls.Add(this.Label2);
			this.Panel1.Controls.Add(this.Label1);
			this.Panel1.Dock = System.Windows.Forms.DockStyle.Top;
			this.Panel1.Location = new System.Drawing.Point(0, 0);
			this.Panel1.Name = "Panel1";
			this.Panel1.Size = new System.Drawing.Size(768, 100);
			this.Panel1.TabIndex = 12;
			// 
			// Label2
			// 
			this.Label2.Dock = System.Windows.Forms.DockStyle.Top;
			this.Label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Label2.ForeColor = System.Drawing.Color.Black;
			this.Label2.Location = new System.Drawing.Point(0, 24);
			this.Label2.Name = "Label2";
			this.Label2.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
			this.Label2.Size = new System.Drawing.Size(768, 54);
			this.Label2.TabIndex = 3;
			this.Label2.Text = "Spread包含超过300个的内置公式函数并且提供自定义功能。Total Due列里的总计以前最后一行的结果都是应用了Sum公式。整个表单使用了跨表单引用功能以得到一个由所有表单的单元格的值加上一个创建的自定义函数为总和计算出的一个TaxValue的值的总和。";
			// 
			// Label1
			// 
			this.Label1.AutoSize = true;
			this.Label1.Dock = System.Windows.Forms.DockStyle.Top;
			this.Label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Label1.ForeColor = System.Drawing.Color.Black;
			this.Label1.Location = new System.Drawing.Point(0, 0);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(48, 24);
			this.Label1.TabIndex = 1;
			this.Label1.Text = "公式";
			// 
			// formulas
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(768, 646);
			this.Controls.Add(this.fpSpread1);
			this.Controls.Add(this.Panel1);
			this.Name = "formulas";
			this.Text = "formulas";
			this.Load += new System.EventHandler(this.formulas_Load);
			((System.ComponentModel.ISupportInitialize)(this.fpSpread1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.fpSpread1_Sheet1)).EndInit();
			this.Panel1.ResumeLayout(false);
			this.Panel1.PerformLayout();
			this.ResumeLayout(false);
		}
		#endregion
	}
}
