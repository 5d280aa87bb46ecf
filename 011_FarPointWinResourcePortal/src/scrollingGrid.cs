/*
 * Builds a demo form whose spreadsheet shows a styled inventory grid and lets the user choose
 * where row numbers appear in the vertical scroll tip. The Load handler sizes the sheet to 50 rows
 * before calling CreateData. CreateData then gives every column its cell type, font and width,
 * fills rows from the string table that GetData returns, and turns the last row into a summary row
 * with a SUM formula. Load then attaches the scroll-tip settings to the sheet. The three
 * radio-button handlers later change the row-number policy on that same settings object.
 */
namespace FarPoint.Win.ResourcePortal
{
	using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.CellType;
	public class scrollingGrid : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components;
		internal FarPoint.Win.Spread.FpSpread FpSpread1;
		internal FarPoint.Win.Spread.SheetView SheetView1;
		private System.Windows.Forms.Panel panel1;
		internal System.Windows.Forms.Label Label2;
		internal System.Windows.Forms.Label Label1;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.RadioButton radioButtonNever;
		private System.Windows.Forms.RadioButton radioButtonLast;
		private System.Windows.Forms.RadioButton radioButtonFirst;

/// <summary>
/// InitializeComponent must run first, because the panel and labels passed to the layout helper are
/// only created there.
/// </summary>
public scrollingGrid()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
			LayoutHelper.RelayoutPanel(this.panel1, this.Label1, this.Label2);
					}

		/// <summary>
		/// Restyles the form when it is placed under a parent that is not a Form, for example when
		/// it is embedded as a child control. A null parent also passes the test, so detaching the
		/// form applies the same reset.
		/// </summary>
		protected override void OnParentChanged(System.EventArgs e)
		{
			base.OnParentChanged (e);

			if ((this.Parent is System.Windows.Forms.Form) == false)
			{
				// The new font copies the current family and size but clears bold, italic and
				// underline.
				if (this.Font != null)
					this.Font = new Font(this.Font, FontStyle.Regular);
				this.ForeColor = SystemColors.ControlText;
			}

		}

		/// <summary>
		/// Wired to the form's Load event in InitializeComponent. The row count is set first
		/// because CreateData sizes every loop and range from RowCount.
		/// </summary>
		private void conditionalFormatting_Load(object sender, System.EventArgs  e)
		{
			FpSpread1.ActiveSheet.Rows.Count = 50;
			this.CreateData();
        	FpSpread1.ScrollTipPolicy = ScrollTipPolicy.Both;
			FpSpread1.ScrollBarTrackPolicy = ScrollBarTrackPolicy.Both;

			// The tip shows columns 0 through 5 of the rows being scrolled past, up to a height of
			// 100. Row numbers start hidden, and the radio buttons change this later.
			ScrollingContentInfo ScrollInfo = new ScrollingContentInfo();
			ScrollInfo.ColumnIndices = "0,1,2,3,4,5";
			ScrollInfo.MaxHeight = 100;
			ScrollInfo.RowNumberPolicy = ScrollingContentRowNumberPolicy.None;
			FpSpread1.Sheets[0].ScrollingContentInfo = ScrollInfo;
		}	

		/// <summary>
		/// Every loop and range here is bounded by RowCount, so it depends on Load having already
		/// set 50 rows. The last row, index 49, is always rebuilt as the summary row.
		/// </summary>
		public void CreateData()
		{
		   System.IO.Stream s = null;
			s = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.flag_blue.jpg");
			Bitmap blueflag = new Bitmap(s);

			s = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.flag_green.jpg");
			Bitmap greenflag = new Bitmap(s);

			s = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.flag_red.jpg");
			Bitmap redflag = new Bitmap(s);

			GeneralCellType generalBlueflagCellType = new GeneralCellType();
			generalBlueflagCellType.BackgroundImage = new Picture(blueflag, RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center,VerticalAlignment.Center);

			GeneralCellType generalGreenflagCellType = new GeneralCellType();
			generalGreenflagCellType.BackgroundImage = new Picture(greenflag, RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center,VerticalAlignment.Center);

			GeneralCellType generalRedflagCellType = new GeneralCellType();
			generalRedflagCellType.BackgroundImage = new Picture(redflag, RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center,VerticalAlignment.Center);

			int r;
			// The three loops assign flags in a repeating blue, green, red cycle by row index
			// modulo 3. Rows 0, 3 and 6 get blue, and rows 1, 4 and 7 get green. Row 49 would get
			// green, but the summary-row loop below replaces it.
			for (r = 0; r <= FpSpread1.ActiveSheet.RowCount-1; r = r + 3)
			{
				FpSpread1.ActiveSheet.Cells[r, 0].CellType=generalBlueflagCellType;
			}

			for (r = 1; r <= FpSpread1.ActiveSheet.RowCount-1; r = r + 3)
			{
				FpSpread1.ActiveSheet.Cells[r, 0].CellType=generalGreenflagCellType;
			}

			for (r = 2; r <= FpSpread1.ActiveSheet.RowCount-1; r = r + 3) 
			{
				FpSpread1.ActiveSheet.Cells[r, 0].CellType=generalRedflagCellType;
			}
			FpSpread1.ActiveSheet.Columns[0].Width = 30;

			FpSpread1.ActiveSheet.Columns[1].HorizontalAlignment = CellHorizontalAlignment.Left;
			FpSpread1.ActiveSheet.Columns[1].VerticalAlignment = CellVerticalAlignment.Center;
			// Cells[r1, c1, r2, c2] addresses a block of cells, here rows 0 through RowCount-1 of
			// column 1 only.
			FpSpread1.ActiveSheet.Cells[0, 1, FpSpread1.ActiveSheet.RowCount-1, 1].Font = new System.Drawing.Font("宋体", 10F, FontStyle.Bold);
			FpSpread1.ActiveSheet.Columns[1].Width = 220;

			FpSpread1.ActiveSheet.Columns[2].HorizontalAlignment = CellHorizontalAlignment.Center;
			FpSpread1.ActiveSheet.Columns[2].VerticalAlignment = CellVerticalAlignment.Center;
			FpSpread1.ActiveSheet.Cells[0, 2, FpSpread1.ActiveSheet.RowCount-1, 2].CellType=new CheckBoxCellType();
			FpSpread1.ActiveSheet.Columns[2].Width = 42;

			FpSpread1.ActiveSheet.Columns[3].VerticalAlignment = CellVerticalAlignment.Center;
			NumberCellType type = new NumberCellType();
			type.SpinButton = true;
			type.DecimalPlaces = 0;
			FpSpread1.ActiveSheet.Cells[0, 3, FpSpread1.ActiveSheet.RowCount-1, 3].CellType=type;
			FpSpread1.ActiveSheet.Columns[3].Width = 45;

			FpSpread1.ActiveSheet.Columns[4].VerticalAlignment = CellVerticalAlignment.Center;
			CurrencyCellType curtype = new CurrencyCellType();
			FpSpread1.ActiveSheet.Cells[0, 4, FpSpread1.ActiveSheet.RowCount-1, 4].CellType=curtype;
			FpSpread1.ActiveSheet.Columns[4].Width = 66;

			FpSpread1.ActiveSheet.Columns[5].VerticalAlignment = CellVerticalAlignment.Center;
			MultiOptionCellType multiOptionCellType1 = new MultiOptionCellType();
			multiOptionCellType1.Items = new string[]{"Red", "Green"};
			multiOptionCellType1.Orientation = RadioOrientation.Horizontal;
			
			FpSpread1.ActiveSheet.Cells[0, 5, FpSpread1.ActiveSheet.RowCount-1, 5].CellType=multiOptionCellType1;
			FpSpread1.ActiveSheet.Cells[0, 5,FpSpread1.ActiveSheet.RowCount-1,5].Font = new System.Drawing.Font("宋体", 8F, FontStyle.Regular);
			FpSpread1.ActiveSheet.Cells[0, 5,FpSpread1.ActiveSheet.RowCount-1,5].ForeColor=Color.Blue;
			FpSpread1.ActiveSheet.Columns[5].Width = 110;

			FpSpread1.ActiveSheet.Columns[6].VerticalAlignment = CellVerticalAlignment.Center;
			FpSpread1.ActiveSheet.Cells[0, 6, FpSpread1.ActiveSheet.RowCount-1, 6].Font = new System.Drawing.Font("宋体", 10F, FontStyle.Italic);
			FpSpread1.ActiveSheet.Columns[6].Width=125;

			FpSpread1.ActiveSheet.Columns[7].VerticalAlignment = CellVerticalAlignment.Center;
			HyperLinkCellType cellType1 = new HyperLinkCellType();
			cellType1.Link = "http://www.spreadvendor.example";
			cellType1.Text = "FarPoint";
			// The link area starts at 0 and spans the whole text length, which is 8 characters
			// here. This makes the entire caption clickable.
			cellType1.LinkArea = new LinkArea(0, cellType1.Text.Length);
			FpSpread1.ActiveSheet.Cells[0, 7, FpSpread1.ActiveSheet.RowCount-1, 7].CellType=cellType1;
			FpSpread1.ActiveSheet.Columns[7].Width=70;

			FpSpread1.ActiveSheet.Columns[8].VerticalAlignment = CellVerticalAlignment.Center;
			MaskCellType cellType = new MaskCellType();
			// Each row's phone value is "555" followed by seven digits, which gives ten digits for
			// the ten # slots. For example, 5554024033 fits as (555) 402-4033.
			cellType.Mask = "(###) ###-####";
			cellType.MaskChar = '_';
			FpSpread1.ActiveSheet.Cells[0, 8, FpSpread1.ActiveSheet.RowCount-1, 8].CellType=cellType;
			FpSpread1.ActiveSheet.Columns[8].Width=100;
			FpSpread1.ActiveSheet.Cells[0, 8,FpSpread1.ActiveSheet.RowCount-1,8].Font = new System.Drawing.Font("宋体", 8F, FontStyle.Regular);

			FpSpread1.ActiveSheet.Columns[9].VerticalAlignment = CellVerticalAlignment.Center;
			FpSpread1.ActiveSheet.Columns[9].HorizontalAlignment = CellHorizontalAlignment.Center;
			DateTimeCellType dateTypeCellType = new DateTimeCellType();
			dateTypeCellType.DateTimeFormat = DateTimeFormat.ShortDate;
			// Dates are assigned through Text rather than Value further below, so this cell type
			// parses the month/day/year strings.
			FpSpread1.ActiveSheet.Cells[0, 9, FpSpread1.ActiveSheet.RowCount-1, 9].CellType=dateTypeCellType;

			FpSpread1.ActiveSheet.Columns[9].Width=75;
			FpSpread1.ActiveSheet.Cells[0, 9,FpSpread1.ActiveSheet.RowCount-1,9].Font = new System.Drawing.Font("宋体", 8F, FontStyle.Regular);

			string[,] data = new string[6,17];
			data = (string[,])GetData();
			int i;
			// GetData fills only indices 0 to 15, so only sheet rows 0 to 15 receive data. The
			// mapping is table row 0 to column 1, row 1 to column 4, row 5 to column 3, row 3 to
			// column 6, row 2 to column 8 and row 4 to column 9.
			for(i=0;i<=15;i++)
			{
				FpSpread1.ActiveSheet.Cells[i, 1].Value   = data[0,i];
				FpSpread1.ActiveSheet.Cells[i, 4].Value   = data[1,i];
				FpSpread1.ActiveSheet.Cells[i, 3].Value   = data[5,i];
				FpSpread1.ActiveSheet.Cells[i, 6].Value  = data[3,i];
				FpSpread1.ActiveSheet.Cells[i, 8].Value   = data[2,i];
				FpSpread1.ActiveSheet.Cells[i, 9].Text    = data[4,i];
			}
			// Every row, including the summary row, starts with its check box ticked.
			for(i=0;i<=FpSpread1.ActiveSheet.RowCount-1;i++)
			{
				FpSpread1.ActiveSheet.Cells[i, 2].Value  =  true;
			}
			int LastRow;
			LastRow=FpSpread1.ActiveSheet.RowCount -1;
			FpSpread1.ActiveSheet.Rows[LastRow].BackColor=Color.Yellow;
			
			// Resets every column of the last row to a plain general cell with empty text. This
			// removes the flag, check box, spinner, mask and other editors that the earlier range
			// assignments gave it.
			for(i=0;i<=FpSpread1.ActiveSheet.Columns.Count-1;i++)
			{
				FpSpread1.ActiveSheet.Cells[LastRow, i].CellType=new GeneralCellType();
				FpSpread1.ActiveSheet.Cells[LastRow, i].Text="";
			}
			FpSpread1.ActiveSheet.Cells[LastRow, 1].HorizontalAlignment=CellHorizontalAlignment.Right;
			FpSpread1.ActiveSheet.Cells[LastRow, 1].Text="Inventory Summary:";
			// With 50 rows, LastRow is 49, so the formula is SUM(D1:D49). In 1-based A1 notation
			// that covers sheet rows 0 to 48 of the quantity column, which is every row above the
			// summary. Only rows 0 to 15 hold quantities.
			FpSpread1.ActiveSheet.Cells[LastRow, 3].Formula="SUM(D1:D" + LastRow + ")";
			FpSpread1.AllowUserFormulas=true;
		}
		/// <summary>
		/// Returns a 6 by 17 string table, indexed as [field, item]. Only items 0 to 15 are filled,
		/// so item 16 stays null in every field.
		/// </summary>
		public System.Array GetData()
		{
			string[,] values = new string[6, 17];
			object joe = "555";
			values[0,0] = "Chai";
			values[0,1] = "Chang";
			values[0,2] = "Aniseed Syrup";
			values[0,3] = "Chef Antons Cajun Seasoning";
			values[0,4] = "Chef Anton Gumbo Mix";
			values[0,5] = "Grandma's Boysenberry Spread";
			values[0,6] = "Uncle Bob's Organic Dried Pears";
			values[0,7] = "Northwoods Cranberry Sauce";
			values[0,8] = "Mishi Kobe Niku";
			values[0,9] = "Ikura";
			values[0,10] = "Queso Cabrales";
			values[0,11] = "Queso Manchego La Pastora";
			values[0,12] = "Konbu";
			values[0,13] = "Tofu";
			values[0,14] = "Genen Shouyu";
			values[0,15] = "Pavlova";

			values[1,0] = "13";
			values[1,1] = "2.6";
			values[1,2] = "100";
			values[1,3] = "19.50";
			values[1,4] = "8.75";
			values[1,5] = "1.25";
			values[1,6] = "36.35";
			values[1,7] = "18.00";
			values[1,8] = "213";
			values[1,9] = "10.35";
			values[1,10] = "12.43";
			values[1,11] = "91.95";
			values[1,12] = "1.25";
			values[1,13] = "14";
			values[1,14] = "17.25";
			values[1,15] = "3";

			// Adding a string to an object whose runtime value is a string concatenates the two,
			// so each entry becomes a ten-digit string.
			values[2,0] = joe + "4024033";
			values[2,1] = joe + "4892635";
			values[2,2] = joe + "1084765";
			values[2,3] = joe + "9237645";
			values[2,4] = joe + "2923478";
			values[2,5] = joe + "2905784";
			values[2,6] = joe + "6943734";
			values[2,7] = joe + "8276364";
			values[2,8] = joe + "7188334";
			values[2,9] = joe + "1894633";
			values[2,10] = joe + "5189274";
			values[2,11] = joe + "9476123";
			values[2,12] = joe + "1085763";
			values[2,13] = joe + "4827192";
			values[2,14] = joe + "2947462";
			values[2,15] = joe + "9272105";

			values[3,0] = "Charlotte Cooper";
			values[3,1] = "Shelley Burke";
			values[3,2] = "Regina Murphy ";
			values[3,3] = "Yoshi Nagase";
			values[3,4] = "Eliane Noz";
			values[3,5] = "Mayumi Ohno";
			values[3,6] = "Ian Devling";
			values[3,7] = "Peter Wilson";
			values[3,8] = "Lars Peterson";
			values[3,9] = "Carlos Diaz";
			values[3,10] = "Petra Winkler";
			values[3,11] = "Martin Bein";
			values[3,12] = "Sven Petersen";
			values[3,13] = "Elio Rossi";
			values[3,14] = "Beate Vileid";
			values[3,15] = "Cheryl Saylor";
	
			values[4,0] = "7/3/2004";
			values[4,1] = "8/30/2004";
			values[4,2] = "7/14/2004";
			values[4,3] = "7/6/2004";
			values[4,4] = "8/1/2004";
			values[4,5] = "8/23/2004";
			values[4,6] = "8/06/2004";
			values[4,7] = "8/12/2004";
			values[4,8] = "7/27/2004";
			values[4,9] = "7/01/2004";
			values[4,10] = "8/9/2004";
			values[4,11] = "8/7/2004";
			values[4,12] = "7/13/2004";
 			values[4,13] = "7/26/2004";
			values[4,14] = "8/10/2004";
			values[4,15] = "8/12/2004";	

			values[5,0]="10";
			values[5,1]="125";
			values[5,2]="18";
			values[5,3]="937";
			values[5,4]="892";
			values[5,5]="3";
			values[5,6]="11";
			values[5,7]="83";
			values[5,8]="39";
			values[5,9]="92";
			values[5,10]="27";
			values[5,11]="34";
			values[5,12]="18";
			values[5,13]="8";
			values[5,14]="189";
			values[5,15]="112";

			return values;

		}

		/// <summary>
		/// CheckedChanged fires both when a button is checked and when it is unchecked. The Checked
		/// guard means only the newly selected button changes the policy. Unchecking the other two
		/// raises their handlers, but those handlers fail their guard and do nothing.
		/// </summary>
		private void radioButtonFirst_CheckedChanged(object sender, System.EventArgs e)
		{
			if (radioButtonFirst.Checked)
			{
				radioButtonLast.Checked = false;
				radioButtonNever.Checked = false;

				// Relies on the ScrollingContentInfo object that Load assigned to Sheets[0]. This
				// is the active sheet because InitializeComponent adds only that one sheet.
				this.FpSpread1.ActiveSheet.ScrollingContentInfo.RowNumberPolicy = ScrollingContentRowNumberPolicy.WhenFirstRowInWindow;
			}
		}


		private void radioButtonLast_CheckedChanged(object sender, System.EventArgs e)
		{
			if (radioButtonLast.Checked)
			{
				radioButtonFirst.Checked = false;
				radioButtonNever.Checked = false;

				// Same pattern as the first handler, but here the row number is placed at the
				// last-row position in the tip.
				this.FpSpread1.ActiveSheet.ScrollingContentInfo.RowNumberPolicy = ScrollingContentRowNumberPolicy.WhenLastRowInWindow;
			}
		}


		private void radioButtonNever_CheckedChanged(object sender, System.EventArgs e)
		{
			if (radioButtonNever.Checked)
			{
				radioButtonLast.Checked = false;
				radioButtonFirst.Checked = false;

				// Restores the policy that Load started with, so the tip again shows no row
				// numbers.
				this.FpSpread1.ActiveSheet.ScrollingContentInfo.RowNumberPolicy = ScrollingContentRowNumberPolicy.None;
			}
		}

	/// <summary>
	/// Releases the designer's component container only on an explicit dispose, then lets the base
	/// form release its own resources.
	/// </summary>
	protected override void Dispose( bool disposing )
	{
		if( disposing )
		{
			if (components != null) 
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
            this.FpSpread1 = new FarPoint.Win.Spread.FpSpread();
            this.SheetView1 = new FarPoint.Win.Spread.SheetView();
            this.panel1 = new System.Windows.Forms.Panel();
            this.Label1 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.radioButtonNever = new System.Windows.Forms.RadioButton();
            this.radioButtonLast = new System.Windows.Forms.RadioButton();
            this.radioButtonFirst = new System.Windows.Forms.RadioButton();
            ((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.SheetView1)).BeginInit();
            this.panel1.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // FpSpread1
            // 
            this.FpSpread1.AccessibleDescription = "";
            this.FpSpread1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.FpSpread1.Location = new System.Drawing.Point(9, 149);
            this.FpSpread1.Margin = new System.Windows.Forms.Padding(2);
            this.FpSpread1.Name = "FpSpread1";
            this.FpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
            this.SheetView1});
            this.FpSpread1.Size = new System.Drawing.Size(634, 278);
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
            this.panel1.Size = new System.Drawing.Size(651, 128);
            this.panel1.TabIndex = 28;
            // 
            // Label1
            // 
            this.Label1.Font = new System.Drawing.Font("Verdana", 13.8F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label1.ForeColor = System.Drawing.Color.Black;
            this.Label1.Location = new System.Drawing.Point(42, 7);
            this.Label1.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(226, 23);
            this.Label1.TabIndex = 25;
            this.Label1.Text = "滚动内容表格";
            // 
            // Label2
            // 
            this.Label2.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label2.ForeColor = System.Drawing.Color.Black;
            this.Label2.Location = new System.Drawing.Point(44, 46);
            this.Label2.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(568, 71);
            this.Label2.TabIndex = 24;
            this.Label2.Text = "可以自定义当鼠标在滚动条上移动时如何显示滚动提示条的文字。" +
                "也可定义垂直滚动条的提示条上显示或不显示索引号以及索引号在提示条上的显示位置。";
            // 
            // groupBox1
            // 
            this.groupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.groupBox1.Controls.Add(this.radioButtonNever);
            this.groupBox1.Controls.Add(this.radioButtonLast);
            this.groupBox1.Controls.Add(this.radioButtonFirst);
            this.groupBox1.ForeColor = System.Drawing.Color.Black;
            this.groupBox1.Location = new System.Drawing.Point(10, 442);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(304, 49);
            this.groupBox1.TabIndex = 29;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "显示行索引号的位置";
            // 
            // radioButtonNever
            // 
            this.radioButtonNever.AutoSize = true;
            this.radioButtonNever.ForeColor = System.Drawing.Color.Black;
            this.radioButtonNever.Location = new System.Drawing.Point(213, 20);
            this.radioButtonNever.Name = "radioButtonNever";
            this.radioButtonNever.Size = new System.Drawing.Size(61, 17);
            this.radioButtonNever.TabIndex = 2;
            this.radioButtonNever.TabStop = true;
            this.radioButtonNever.Text = "不显示";
            this.radioButtonNever.UseVisualStyleBackColor = true;
            this.radioButtonNever.CheckedChanged += new System.EventHandler(this.radioButtonNever_CheckedChanged);
            // 
            // radioButtonLast
            // 
            this.radioButtonLast.AutoSize = true;
            this.radioButtonLast.ForeColor = System.Drawing.Color.Black;
            this.radioButtonLast.Location = new System.Drawing.Point(110, 20);
            this.radioButtonLast.Name = "radioButtonLast";
            this.radioButtonLast.Size = new System.Drawing.Size(97, 17);
            this.radioButtonLast.TabIndex = 1;
            this.radioButtonLast.TabStop = true;
            this.radioButtonLast.Text = "显示在最后面";
            this.radioButtonLast.UseVisualStyleBackColor = true;
            this.radioButtonLast.CheckedChanged += new System.EventHandler(this.radioButtonLast_CheckedChanged);
            // 
            // radioButtonFirst
            // 
            this.radioButtonFirst.AutoSize = true;
            this.radioButtonFirst.ForeColor = System.Drawing.Color.Black;
            this.radioButtonFirst.Location = new System.Drawing.Point(7, 20);
            this.radioButtonFirst.Name = "radioButtonFirst";
            this.radioButtonFirst.Size = new System.Drawing.Size(97, 17);
            this.radioButtonFirst.TabIndex = 0;
            this.radioButtonFirst.TabStop = true;
            this.radioButtonFirst.Text = "显示在最前面";
            this.radioButtonFirst.UseVisualStyleBackColor = true;
            this.radioButtonFirst.CheckedChanged += new System.EventHandler(this.radioButtonFirst_CheckedChanged);
            // 
            // scrollingGrid
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(651, 510);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.FpSpread1);
            this.Margin = new System.Windows.Forms.Padding(2);
            this.Name = "scrollingGrid";
            this.Text = "条件格式";
            this.Load += new System.EventHandler(this.conditionalFormatting_Load);
            ((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.SheetView1)).EndInit();
            this.panel1.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.ResumeLayout(false);

		}
		#endregion

	}
}
