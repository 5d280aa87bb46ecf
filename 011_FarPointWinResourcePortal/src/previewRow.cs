/*
 * Builds a demo form in which a FarPoint spreadsheet of twenty rows and ten typed columns is
 * filled with sample inventory data, and in which the controls below it change the sheet's preview
 * row live. On load the sheet is sized first. CreateData then sets each column's cell type, font
 * and width, copies the string grid from GetData into six columns, and turns the last row into a
 * summary row with a SUM formula. Each control's event handler writes straight into the active
 * sheet's PreviewRowInfo: visibility, column index, back and fore colors through one shared color
 * dialog, and horizontal alignment.
 */
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread;
using System;
using System.Windows.Forms;
namespace FarPoint.Win.ResourcePortal
{
	public class previewRow : Form
	{
		private System.ComponentModel.IContainer components;

		internal FpSpread FpSpread1;

		internal SheetView SheetView1;
		private Panel panel1;


		internal Label Label2;
		internal Label Label1;
		private GroupBox groupBox1;
		private ComboBox cboAlignment;
		private Label label6;
		private Button btnForeColor;
		private Label label5;
		private Button btnBackColor;
		private Label label4;
		/// <summary>
		/// Its range is set on load to run from 0 to the last column index, which is 9 for ten
		/// columns.
		/// </summary>
		private NumericUpDown numericUpDownColumnIndex;
		private Label label3;
		/// <summary>
		/// Both color buttons share this dialog, and each one first loads it with the current
		/// preview color before showing it.
		/// </summary>
		private ColorDialog colorDialog1;
		private CheckBox ckVisible;



		public previewRow()
		{
			InitializeComponent();


			// This runs only after InitializeComponent, because the panel and both labels must
			// exist first.
			LayoutHelper.RelayoutPanel(panel1, Label1, Label2);

		}

		protected override void OnParentChanged(EventArgs e)
		{
			base.OnParentChanged(e);

			// This branch runs whenever the new parent is not a Form, which includes a null parent
			// after removal. It clears any bold, italic or underline from the font and sets the
			// system text color explicitly.
			if (!(this.Parent is Form))
			{
				if (this.Font != null)
				{
					this.Font = new System.Drawing.Font(this.Font, System.Drawing.FontStyle.Regular);
				}
				this.ForeColor = System.Drawing.SystemColors.ControlText;

			}
		}

		private void previewRow_Load(object sender, EventArgs e)
		{
			// The rows and columns must be sized before CreateData runs, because its loops read
			// RowCount and it indexes columns 0 through 9.
			this.FpSpread1.ActiveSheet.Rows.Count = 20;
			this.FpSpread1.ActiveSheet.Columns.Count = 10;
			this.CreateData();

            this.FpSpread1.ActiveSheet.PreviewRowInfo.Visible = true;
            this.FpSpread1.ActiveSheet.PreviewRowInfo.ColumnIndex = 1;
            this.FpSpread1.ActiveSheet.PreviewRowInfo.BackColor = System.Drawing.Color.LightGreen;
			this.numericUpDownColumnIndex.Minimum = 0;
			// With ten columns the spinner tops out at 9, so the column index it feeds stays
			// inside the sheet.
			this.numericUpDownColumnIndex.Maximum = this.FpSpread1.ActiveSheet.Columns.Count - 1;
            // Setting Checked raises CheckedChanged when the value changes, and that handler
            // writes the same value back into PreviewRowInfo.
            this.ckVisible.Checked = this.FpSpread1.ActiveSheet.PreviewRowInfo.Visible;
		}
    
        public void CreateData()
		{
			System.IO.Stream stm = null;
			// Each resource name must match the embedded file exactly, including the namespace
			// prefix, or no stream is found.
			stm = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.flag_blue.jpg");
			System.Drawing.Bitmap blue = new System.Drawing.Bitmap(stm);
			stm = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.flag_green.jpg");
			System.Drawing.Bitmap green = new System.Drawing.Bitmap(stm);
			stm = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.flag_red.jpg");
			System.Drawing.Bitmap red = new System.Drawing.Bitmap(stm);

			// Each flag gets one cell type object, and every cell given that flag shares it.
			GeneralCellType gbluect = new GeneralCellType();
			gbluect.BackgroundImage = new Picture(blue, RenderStyle.Normal, System.Drawing.Color.White, HorizontalAlignment.Center, VerticalAlignment.Center);
			GeneralCellType ggreenct = new GeneralCellType();
			ggreenct.BackgroundImage = new Picture(green, RenderStyle.Normal, System.Drawing.Color.White, HorizontalAlignment.Center, VerticalAlignment.Center);
			GeneralCellType gredct = new GeneralCellType();
			gredct.BackgroundImage = new Picture(red, RenderStyle.Normal, System.Drawing.Color.White, HorizontalAlignment.Center, VerticalAlignment.Center);
			
			// The three loops stripe column 0 in a blue, green, red cycle by starting at 0, 1 and
			// 2 and stepping by 3. With 20 rows, blue lands on rows 0 to 18, green on 1 to 19 and
			// red on 2 to 17. The summary step later resets row 19.
			for (int sR = 0; sR <= this.FpSpread1.ActiveSheet.RowCount - 1; sR += 3)
			{
				this.FpSpread1.ActiveSheet.Cells[sR, 0].CellType = gbluect;
			}

			for (int sR = 1; sR <= this.FpSpread1.ActiveSheet.RowCount - 1; sR += 3)
			{
				this.FpSpread1.ActiveSheet.Cells[sR, 0].CellType = ggreenct;
			}

			for (int sR = 2; sR <= this.FpSpread1.ActiveSheet.RowCount - 1; sR += 3)
			{
				this.FpSpread1.ActiveSheet.Cells[sR, 0].CellType = gredct;
			}

			this.FpSpread1.ActiveSheet.Columns[0].Width = 30.0F;

			
			this.FpSpread1.ActiveSheet.Columns[1].HorizontalAlignment = CellHorizontalAlignment.Left;
			this.FpSpread1.ActiveSheet.Columns[1].VerticalAlignment = CellVerticalAlignment.Center;
			// The four-index Cells range runs from row 0 to the last row within one column, so
			// this font covers every row of column 1.
			this.FpSpread1.ActiveSheet.Cells[0, 1, this.FpSpread1.ActiveSheet.RowCount - 1, 1].Font = new System.Drawing.Font("宋体", 10.0F, System.Drawing.FontStyle.Bold);
			this.FpSpread1.ActiveSheet.Columns[1].Width = 220.0F;

		
			this.FpSpread1.ActiveSheet.Columns[2].HorizontalAlignment = CellHorizontalAlignment.Center;
			this.FpSpread1.ActiveSheet.Columns[2].VerticalAlignment = CellVerticalAlignment.Center;
			// Every row's checkbox is set to true further down.
			this.FpSpread1.ActiveSheet.Cells[0, 2, this.FpSpread1.ActiveSheet.RowCount - 1, 2].CellType = new CheckBoxCellType();
			this.FpSpread1.ActiveSheet.Columns[2].Width = 42.0F;

		
			this.FpSpread1.ActiveSheet.Columns[3].VerticalAlignment = CellVerticalAlignment.Center;
			// Zero decimal places and spin buttons make column 3 a whole-number column, and the
			// summary formula totals it.
			NumberCellType numbercell = new NumberCellType();
			numbercell.SpinButton = true;
			numbercell.DecimalPlaces = 0;
			this.FpSpread1.ActiveSheet.Cells[0, 3, this.FpSpread1.ActiveSheet.RowCount - 1, 3].CellType = numbercell;
			this.FpSpread1.ActiveSheet.Columns[3].Width = 45.0F;

		
			this.FpSpread1.ActiveSheet.Columns[4].VerticalAlignment = CellVerticalAlignment.Center;

			CurrencyCellType cy = new CurrencyCellType();
			this.FpSpread1.ActiveSheet.Cells[0, 4, this.FpSpread1.ActiveSheet.RowCount - 1, 4].CellType = cy;
			this.FpSpread1.ActiveSheet.Columns[4].Width = 66.0F;

			
			this.FpSpread1.ActiveSheet.Columns[5].VerticalAlignment = CellVerticalAlignment.Center;
			MultiOptionCellType multi = new MultiOptionCellType();
			multi.Items = new string[2] { "Red", "Green" };
			multi.Orientation = RadioOrientation.Horizontal;
			this.FpSpread1.ActiveSheet.Cells[0, 5, this.FpSpread1.ActiveSheet.RowCount - 1, 5].CellType = multi;
			this.FpSpread1.ActiveSheet.Cells[0, 5, this.FpSpread1.ActiveSheet.RowCount - 1, 5].Font = new System.Drawing.Font("宋体", 8.0F, System.Drawing.FontStyle.Regular);
			this.FpSpread1.ActiveSheet.Cells[0, 5, this.FpSpread1.ActiveSheet.RowCount - 1, 5].ForeColor = System.Drawing.Color.Blue;
			this.FpSpread1.ActiveSheet.Columns[5].Width = 110.0F;


			
			this.FpSpread1.ActiveSheet.Columns[6].VerticalAlignment = CellVerticalAlignment.Center;
			this.FpSpread1.ActiveSheet.Cells[0, 6, this.FpSpread1.ActiveSheet.RowCount - 1, 6].Font = new System.Drawing.Font("宋体", 10.0F, System.Drawing.FontStyle.Italic);
			this.FpSpread1.ActiveSheet.Columns[6].Width = 125.0F;



			
			this.FpSpread1.ActiveSheet.Columns[7].VerticalAlignment = CellVerticalAlignment.Center;
			HyperLinkCellType linkcell;
			linkcell = new HyperLinkCellType();
			linkcell.Link = "http://www.vendor.example";
			linkcell.Text = "Vendor";
			// The link area starts at 0 and spans the full text length, so the whole label is
			// clickable.
			linkcell.LinkArea = new System.Windows.Forms.LinkArea(0, linkcell.Text.Length);
			this.FpSpread1.ActiveSheet.Cells[0, 7, this.FpSpread1.ActiveSheet.RowCount - 1, 7].CellType = linkcell;
			this.FpSpread1.ActiveSheet.Columns[7].Width = 70.0F;

			
			this.FpSpread1.ActiveSheet.Columns[8].VerticalAlignment = CellVerticalAlignment.Center;
			MaskCellType mask = new MaskCellType();
			// Each # takes one digit, ten in all, which matches the ten-digit strings GetData
			// builds for this column. MaskChar fills the positions not yet typed.
			mask.Mask = "(###) ###-####";
			mask.MaskChar = '_';
			this.FpSpread1.ActiveSheet.Cells[0, 8, this.FpSpread1.ActiveSheet.RowCount - 1, 8].CellType = mask;
			this.FpSpread1.ActiveSheet.Columns[8].Width = 100.0F;
			this.FpSpread1.ActiveSheet.Cells[0, 8, this.FpSpread1.ActiveSheet.RowCount - 1, 8].Font = new System.Drawing.Font("宋体", 8.0F, System.Drawing.FontStyle.Regular);

			
			this.FpSpread1.ActiveSheet.Columns[9].VerticalAlignment = CellVerticalAlignment.Center;
			this.FpSpread1.ActiveSheet.Columns[9].HorizontalAlignment = CellHorizontalAlignment.Center;
			DateTimeCellType dt;
			dt = new DateTimeCellType();
			dt.DateTimeFormat = DateTimeFormat.ShortDate;
			this.FpSpread1.ActiveSheet.Cells[0, 9, this.FpSpread1.ActiveSheet.RowCount - 1, 9].CellType = dt;
			this.FpSpread1.ActiveSheet.Columns[9].Width = 75.0F;
			this.FpSpread1.ActiveSheet.Cells[0, 9, this.FpSpread1.ActiveSheet.RowCount - 1, 9].Font = new System.Drawing.Font("宋体", 8.0F, System.Drawing.FontStyle.Regular);
			string[,] arStr= new string[6, 17];

			// GetData returns a 6 by 17 string grid indexed as [field, row], and this cast back to
			// string[,] depends on that shape.
			arStr= (string[,])this.GetData();
			
			// Only rows 0 to 15 receive data, so rows 16 to 18 stay blank. The first index picks
			// the field: field 0 goes to column 1, 1 to column 4, 5 to column 3, 3 to column 6, 2
			// to column 8, and 4 to column 9.
			for (int i = 0; i <= 15; i++)
			{
				this.FpSpread1.ActiveSheet.Cells[i, 1].Value = arStr[0,i];
				this.FpSpread1.ActiveSheet.Cells[i, 4].Value = arStr[1,i];
				this.FpSpread1.ActiveSheet.Cells[i, 3].Value = arStr[5,i];
				this.FpSpread1.ActiveSheet.Cells[i, 6].Value = arStr[3,i];
				this.FpSpread1.ActiveSheet.Cells[i, 8].Value = arStr[2,i];
				this.FpSpread1.ActiveSheet.Cells[i, 9].Text = arStr[4,i];
			}

			for (int i = 0; i <= this.FpSpread1.ActiveSheet.RowCount - 1; i++)
			{
				this.FpSpread1.ActiveSheet.Cells[i, 2].Value = true;
			}

			// With 20 rows, lastRow is 19. Each of its cells gets a fresh GeneralCellType and
			// empty text, which replaces the flag, checkbox and typed editors that the column
			// steps gave it.
			int lastRow = this.FpSpread1.ActiveSheet.RowCount - 1;
			this.FpSpread1.ActiveSheet.Rows[lastRow].BackColor = System.Drawing.Color.Yellow;
			for (int i = 0; i <= this.FpSpread1.ActiveSheet.Columns.Count - 1; i++)
			{
				this.FpSpread1.ActiveSheet.Cells[lastRow, i].CellType = new GeneralCellType();
				this.FpSpread1.ActiveSheet.Cells[lastRow, i].Text = "";
			}

			this.FpSpread1.ActiveSheet.Cells[lastRow, 1].HorizontalAlignment = CellHorizontalAlignment.Right;
			this.FpSpread1.ActiveSheet.Cells[lastRow, 1].Text = "Inventory Summary:";

			// A1 references are 1-based, so with lastRow 19 the formula reads SUM(D1:D19). That
			// covers sheet rows 0 to 18 of column 3 and leaves out the summary cell itself.
			this.FpSpread1.ActiveSheet.Cells[lastRow, 3].Formula = "SUM(D1:D" + lastRow + ")";
			this.FpSpread1.AllowUserFormulas = true;
		 
		}
		/// <summary>
		/// Returns the sample data as a [field, row] grid of strings. Only row positions 0 to 15
		/// are filled, so position 16 stays null in every field.
		/// </summary>
		public Array GetData()
		{
			string[,] data= new string[6, 17];

			// Because a is typed as object, each a + "..." below is string concatenation. It puts
			// three digits in front of a seven-digit value to make the ten digits the mask column
			// expects.
			object a = "555";

			data[0, 0] = "Chai";
			data[0, 1] = "Chang";
			data[0, 2] = "Aniseed Syrup";
			data[0, 3] = "Chef Antons Cajun Seasoning";
			data[0, 4] = "Chef Anton Gumbo Mix";
			data[0, 5] = "Grandma's Boysenberry Spread";
			data[0, 6] = "Uncle Bob's Organic Dried Pears";
			data[0, 7] = "Northwoods Cranberry Sauce";
			data[0, 8] = "Mishi Kobe Niku";
			data[0, 9] = "Ikura";
			data[0, 10] = "Queso Cabrales";
			data[0, 11] = "Queso Manchego La Pastora";
			data[0, 12] = "Konbu";
			data[0, 13] = "Tofu";
			data[0, 14] = "Genen Shouyu";
			data[0, 15] = "Pavlova";
			data[1, 0] = "13";
			data[1, 1] = "2.6";
			data[1, 2] = "100";
			data[1, 3] = "19.50";
			data[1, 4] = "8.75";
			data[1, 5] = "1.25";
			data[1, 6] = "36.35";
			data[1, 7] = "18.00";
			data[1, 8] = "213";
			data[1, 9] = "10.35";
			data[1, 10] = "12.43";
			data[1, 11] = "91.95";
			data[1, 12] = "1.25";
			data[1, 13] = "14";
			data[1, 14] = "17.25";
			data[1, 15] = "3";
			data[2, 0] = a + "4024033";
			data[2, 1] = a + "4892635";
			data[2, 2] = a + "1084765";
			data[2, 3] = a + "9237645";
			data[2, 4] = a + "2923478";
			data[2, 5] = a + "2905784";
			data[2, 6] = a + "6943734";
			data[2, 7] = a + "8276364";
			data[2, 8] = a + "7188334";
			data[2, 9] = a + "1894633";
			data[2, 10] = a + "5189274";
			data[2, 11] = a + "9476123";
			data[2, 12] = a + "1085763";
			data[2, 13] = a + "4827192";
			data[2, 14] = a + "2947462";
			data[2, 15] = a + "9272105";
			data[3, 0] = "Charlotte Cooper";
			data[3, 1] = "Shelley Burke";
			data[3, 2] = "Regina Murphy ";
			data[3, 3] = "Yoshi Nagase";
			data[3, 4] = "Eliane Noz";
			data[3, 5] = "Mayumi Ohno";
			data[3, 6] = "Ian Devling";
			data[3, 7] = "Peter Wilson";
			data[3, 8] = "Lars Peterson";
			data[3, 9] = "Carlos Diaz";
			data[3, 10] = "Petra Winkler";
			data[3, 11] = "Martin Bein";
			data[3, 12] = "Sven Petersen";
			data[3, 13] = "Elio Rossi";
			data[3, 14] = "Beate Vileid";
			data[3, 15] = "Cheryl Saylor";
			data[4, 0] = "7/3/2004";
			data[4, 1] = "8/30/2004";
			data[4, 2] = "7/14/2004";
			data[4, 3] = "7/6/2004";
			data[4, 4] = "8/1/2004";
			data[4, 5] = "8/23/2004";
			data[4, 6] = "8/06/2004";
			data[4, 7] = "8/12/2004";
			data[4, 8] = "7/27/2004";
			data[4, 9] = "7/01/2004";
			data[4, 10] = "8/9/2004";
			data[4, 11] = "8/7/2004";
			data[4, 12] = "7/13/2004";
			data[4, 13] = "7/26/2004";
			data[4, 14] = "8/10/2004";
			data[4, 15] = "8/12/2004";
			data[5, 0] = "10";
			data[5, 1] = "125";
			data[5, 2] = "18";
			data[5, 3] = "937";
			data[5, 4] = "892";
			data[5, 5] = "3";
			data[5, 6] = "11";
			data[5, 7] = "83";
			data[5, 8] = "39";
			data[5, 9] = "92";
			data[5, 10] = "27";
			data[5, 11] = "34";
			data[5, 12] = "18";
			data[5, 13] = "8";
			data[5, 14] = "189";
			data[5, 15] = "112";
			return data;
}

private void ckVisible_CheckedChanged(object sender, EventArgs e)
{
    this.FpSpread1.ActiveSheet.PreviewRowInfo.Visible = this.ckVisible.Checked;
}

private void btnBackColor_Click(object sender, EventArgs e)
{
    // The dialog starts at the current color, so if it comes back with that same color the
    // comparison skips both the update and the Refresh.
    this.colorDialog1.Color = this.FpSpread1.ActiveSheet.PreviewRowInfo.BackColor;
    this.colorDialog1.ShowDialog();
    if (!this.colorDialog1.Color.Equals(this.FpSpread1.ActiveSheet.PreviewRowInfo.BackColor))
    {
        this.FpSpread1.ActiveSheet.PreviewRowInfo.BackColor = this.colorDialog1.Color;
        // Refresh repaints the spreadsheet so the new preview color shows at once.
        this.FpSpread1.Refresh();
    }
}

private void btnForeColor_Click(object sender, EventArgs e)
{
    // This follows the same steps as the back color handler, applied to the preview row's fore
    // color.
    this.colorDialog1.Color = this.FpSpread1.ActiveSheet.PreviewRowInfo.ForeColor;
    this.colorDialog1.ShowDialog();
    if (!this.colorDialog1.Color.Equals(this.FpSpread1.ActiveSheet.PreviewRowInfo.ForeColor))
    {
        this.FpSpread1.ActiveSheet.PreviewRowInfo.ForeColor = this.colorDialog1.Color;
        this.FpSpread1.Refresh();
    }
}

private void cboAlignment_SelectedIndexChanged(object sender, EventArgs e)
{
    // The selected item's text chooses the alignment. All five combo items have a matching case,
    // and any other text would leave the alignment unchanged.
    switch (this.cboAlignment.SelectedItem.ToString())
    {
        case "Left":
            this.FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = HorizontalAlignment.Left;
            break;
        case "Center":
            this.FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = HorizontalAlignment.Center;
            break;
        case "Right":
            this.FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = HorizontalAlignment.Right;
            break;
        case "Justify":
            this.FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = HorizontalAlignment.Justify;
            break;
        case "Distributed":
            this.FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = HorizontalAlignment.Distributed;
            break;
    }
}

private void numericUpDownColumnIndex_ValueChanged(object sender, EventArgs e)
{
    // Convert.ToInt16 turns the spinner's decimal value into a short. The spinner's 0 to 9 range
    // keeps it within the sheet's columns.
    this.FpSpread1.ActiveSheet.PreviewRowInfo.ColumnIndex = Convert.ToInt16(this.numericUpDownColumnIndex.Value);
}

#region Windows Form Designer generated code


		/// <summary>
		/// components is disposed only when non-null, and InitializeComponent never assigns it.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Creates and places the controls and hooks up every handler, including Load.
		/// BeginInit/EndInit and SuspendLayout/ResumeLayout bracket the setup so the spreadsheet
		/// and the layout take the settings as one batch.
		/// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(previewRow));
            this.FpSpread1 = new FarPoint.Win.Spread.FpSpread();
            this.SheetView1 = new FarPoint.Win.Spread.SheetView();
            this.panel1 = new System.Windows.Forms.Panel();
            this.Label1 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.ckVisible = new System.Windows.Forms.CheckBox();
            this.cboAlignment = new System.Windows.Forms.ComboBox();
            this.label6 = new System.Windows.Forms.Label();
            this.btnForeColor = new System.Windows.Forms.Button();
            this.label5 = new System.Windows.Forms.Label();
            this.btnBackColor = new System.Windows.Forms.Button();
            this.label4 = new System.Windows.Forms.Label();
            this.numericUpDownColumnIndex = new System.Windows.Forms.NumericUpDown();
            this.label3 = new System.Windows.Forms.Label();
            this.colorDialog1 = new System.Windows.Forms.ColorDialog();
            ((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.SheetView1)).BeginInit();
            this.panel1.SuspendLayout();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownColumnIndex)).BeginInit();
            this.SuspendLayout();
            // 
            // FpSpread1
            // 
            this.FpSpread1.AccessibleDescription = "";
            this.FpSpread1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.FpSpread1.Location = new System.Drawing.Point(15, 181);
            this.FpSpread1.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.FpSpread1.Name = "FpSpread1";
            this.FpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
            this.SheetView1});
            this.FpSpread1.Size = new System.Drawing.Size(1000, 312);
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
            this.panel1.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1107, 158);
            this.panel1.TabIndex = 28;
            // 
            // Label1
            // 
            
            this.Label1.Font = new System.Drawing.Font("Verdana", 13.8F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label1.ForeColor = System.Drawing.Color.Black;
            this.Label1.Location = new System.Drawing.Point(56, 9);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(288, 28);
            this.Label1.TabIndex = 25;
            this.Label1.Text = "行预览";
            // 
            // Label2
            // 
            this.Label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label2.ForeColor = System.Drawing.Color.Black;
            this.Label2.Location = new System.Drawing.Point(59, 57);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(757, 87);
            this.Label2.TabIndex = 24;
            this.Label2.Text = resources.GetString("Label2.Text");
            //
            // groupBox1
            // 
            this.groupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.groupBox1.Controls.Add(this.ckVisible);
            this.groupBox1.Controls.Add(this.cboAlignment);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Controls.Add(this.btnForeColor);
            this.groupBox1.Controls.Add(this.label5);
            this.groupBox1.Controls.Add(this.btnBackColor);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.numericUpDownColumnIndex);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.ForeColor = System.Drawing.Color.Black;
            this.groupBox1.Location = new System.Drawing.Point(16, 500);
            this.groupBox1.Margin = new System.Windows.Forms.Padding(4);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Padding = new System.Windows.Forms.Padding(4);
            this.groupBox1.Size = new System.Drawing.Size(313, 197);
            this.groupBox1.TabIndex = 29;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "设置行预览效果";
            // 
            // ckVisible
            // 
            this.ckVisible.AutoSize = true;
            this.ckVisible.ForeColor = System.Drawing.Color.Black;
            this.ckVisible.Location = new System.Drawing.Point(13, 25);
            this.ckVisible.Margin = new System.Windows.Forms.Padding(4);
            this.ckVisible.Name = "ckVisible";
            this.ckVisible.Size = new System.Drawing.Size(68, 20);
            this.ckVisible.TabIndex = 8;
            this.ckVisible.Text = "可视性";
            this.ckVisible.UseVisualStyleBackColor = true;
            this.ckVisible.CheckedChanged += new System.EventHandler(this.ckVisible_CheckedChanged);
            // 
            // cboAlignment
            // 
            this.cboAlignment.ForeColor = System.Drawing.Color.Black;
            this.cboAlignment.FormattingEnabled = true;
            this.cboAlignment.Items.AddRange(new object[] {
            "Left",
            "Center",
            "Right",
            "Justify",
            "Distributed"});
            this.cboAlignment.Location = new System.Drawing.Point(151, 162);
            this.cboAlignment.Margin = new System.Windows.Forms.Padding(4);
            this.cboAlignment.Name = "cboAlignment";
            this.cboAlignment.Size = new System.Drawing.Size(156, 24);
            this.cboAlignment.TabIndex = 7;
            this.cboAlignment.SelectedIndexChanged += new System.EventHandler(this.cboAlignment_SelectedIndexChanged);
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.ForeColor = System.Drawing.Color.Black;
            this.label6.Location = new System.Drawing.Point(9, 166);
            this.label6.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(126, 16);
            this.label6.TabIndex = 6;
            this.label6.Text = "水平对齐方式:";
            // 
            // btnForeColor
            // 
            this.btnForeColor.Location = new System.Drawing.Point(100, 121);
            this.btnForeColor.Margin = new System.Windows.Forms.Padding(4);
            this.btnForeColor.Name = "btnForeColor";
            this.btnForeColor.Size = new System.Drawing.Size(37, 28);
            this.btnForeColor.TabIndex = 5;
            this.btnForeColor.Text = "...";
            this.btnForeColor.UseVisualStyleBackColor = true;
            this.btnForeColor.Click += new System.EventHandler(this.btnForeColor_Click);
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.ForeColor = System.Drawing.Color.Black;
            this.label5.Location = new System.Drawing.Point(9, 127);
            this.label5.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(71, 16);
            this.label5.TabIndex = 4;
            this.label5.Text = "前景色:";
            // 
            // btnBackColor
            // 
            this.btnBackColor.Location = new System.Drawing.Point(100, 84);
            this.btnBackColor.Margin = new System.Windows.Forms.Padding(4);
            this.btnBackColor.Name = "btnBackColor";
            this.btnBackColor.Size = new System.Drawing.Size(37, 28);
            this.btnBackColor.TabIndex = 3;
            this.btnBackColor.Text = "...";
            this.btnBackColor.UseVisualStyleBackColor = true;
            this.btnBackColor.Click += new System.EventHandler(this.btnBackColor_Click);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.ForeColor = System.Drawing.Color.Black;
            this.label4.Location = new System.Drawing.Point(9, 90);
            this.label4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(77, 16);
            this.label4.TabIndex = 2;
            this.label4.Text = "背景色: ";
            // 
            // numericUpDownColumnIndex
            // 
            this.numericUpDownColumnIndex.ForeColor = System.Drawing.Color.Black;
            this.numericUpDownColumnIndex.Location = new System.Drawing.Point(116, 47);
            this.numericUpDownColumnIndex.Margin = new System.Windows.Forms.Padding(4);
            this.numericUpDownColumnIndex.Name = "numericUpDownColumnIndex";
            this.numericUpDownColumnIndex.Size = new System.Drawing.Size(71, 22);
            this.numericUpDownColumnIndex.TabIndex = 1;
            this.numericUpDownColumnIndex.ValueChanged += new System.EventHandler(this.numericUpDownColumnIndex_ValueChanged);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.ForeColor = System.Drawing.Color.Black;
            this.label3.Location = new System.Drawing.Point(9, 49);
            this.label3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(91, 16);
            this.label3.TabIndex = 0;
            this.label3.Text = "列索引:";
            // 
            // previewRow
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(1107, 711);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.FpSpread1);
            this.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.Name = "previewRow";
            this.Text = "条件格式";
            this.Load += new System.EventHandler(this.previewRow_Load);
            ((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.SheetView1)).EndInit();
            this.panel1.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numericUpDownColumnIndex)).EndInit();
            this.ResumeLayout(false);
        }

    #endregion
	}
}
