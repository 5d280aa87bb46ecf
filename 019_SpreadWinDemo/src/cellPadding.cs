/*
 * Shows a spreadsheet demo form where the padding of the active cell is edited through four
 * numeric boxes. On load the sheet is sized to 20 rows by 10 columns. CreateData then gives each
 * column a cell type, fills 16 rows from the string table that GetData builds, and turns the last
 * row into a yellow total row with a SUM formula. Clicking a cell copies its padding into the four
 * boxes, and changing a box writes that one side back to the sheet's active cell.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.CellType;

namespace SpreadWinDemo
{
    public partial class cellPadding : Form
    {
        /// <summary>
        /// InitializeComponent must run first because it creates FpSpread1. The click handler is
        /// attached here in code, while Load and the four ValueChanged handlers are attached by the
        /// designer code.
        /// </summary>
        public cellPadding()
        {
            InitializeComponent();

            this.FpSpread1.CellClick += new CellClickEventHandler(FpSpread1_CellClick);
        }

        /// <summary>
        /// Copies each side of the active cell's padding into its numeric box; if there is no
        /// active cell the boxes keep their previous values. A box raises ValueChanged when this
        /// assignment changes it, and its handler writes the same number straight back to the
        /// active cell, so loading the boxes leaves the padding as it was. The boxes accept 0 to
        /// 9999 (default minimum, designer maximum), and assigning a value outside that range
        /// throws.
        /// </summary>
        void FpSpread1_CellClick(object sender, CellClickEventArgs e)
        {
            if (FpSpread1.ActiveSheet.ActiveCell != null)
            {
                this.nrTop.Value = FpSpread1.ActiveSheet.ActiveCell.CellPadding.Top;
                this.nrLeft.Value = FpSpread1.ActiveSheet.ActiveCell.CellPadding.Left;
                this.nrRight.Value = FpSpread1.ActiveSheet.ActiveCell.CellPadding.Right;
                this.nrBottom.Value = FpSpread1.ActiveSheet.ActiveCell.CellPadding.Bottom;
            }
        }

        /// <summary>
        /// Runs when the form loads. The sheet is resized first, since CreateData reads RowCount
        /// for its loops and for the yellow total row and its formula.
        /// </summary>
        private void cellPadding_Load(object sender, System.EventArgs e)
        {
            // Twenty rows leave CreateData 16 data rows (0 to 15), three empty rows (16 to 18) and
            // the total row at index 19.
            FpSpread1.ActiveSheet.Rows.Count = 20;
            FpSpread1.ActiveSheet.Columns.Count = 10;

            // Populate spread with data
            CreateData();
        }

        /// <summary>
        /// Formats whole columns first, then writes values, then overrides the last row, so later
        /// steps win over earlier ones on that row. Every range and loop is bounded by RowCount or
        /// Columns.Count, so the counts must already be set.
        /// </summary>
        public void CreateData()
        {
            // Load the flag pictures
            System.IO.Stream S = null;
            // GetManifestResourceStream returns null when the name does not match an embedded
            // resource, so these names must match the project's embedded image names exactly or
            // the Bitmap cannot be built.
            S = this.GetType().Assembly.GetManifestResourceStream("SpreadWinDemo.flag_blue.jpg");
            Bitmap p = new Bitmap(S);

            S = this.GetType().Assembly.GetManifestResourceStream("SpreadWinDemo.flag_green.jpg");
            Bitmap p2 = new Bitmap(S);

            S = this.GetType().Assembly.GetManifestResourceStream("SpreadWinDemo.flag_red.jpg");
            Bitmap p3 = new Bitmap(S);

            // GeneralCellType using Flag cell background
            GeneralCellType Other = new GeneralCellType();
            // Each flag picture is drawn centered at normal size over a white background inside
            // its cell.
            Other.BackgroundImage = new FarPoint.Win.Picture(p, FarPoint.Win.RenderStyle.Normal,
                System.Drawing.Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center);
            GeneralCellType Other2 = new GeneralCellType();
            Other2.BackgroundImage = new FarPoint.Win.Picture(p2, FarPoint.Win.RenderStyle.Normal,
                System.Drawing.Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center);
            GeneralCellType Other3 = new GeneralCellType();
            Other3.BackgroundImage = new FarPoint.Win.Picture(p3, FarPoint.Win.RenderStyle.Normal,
                System.Drawing.Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center);

            // Set rows with Flag indicator 

            int r;
            // The three loops cycle the flags down column 0 in steps of three. With 20 rows, blue
            // goes to rows 0, 3, …, 18, green to 1, 4, …, 19 and red to 2, 5, …, 17. The flag in
            // row 19 is later removed when the total row is reset.
            for (r = 0; r <= FpSpread1.ActiveSheet.RowCount - 1; r += 3)
            {
                FpSpread1.ActiveSheet.Cells[r, 0].CellType = Other;
            }
            for (r = 1; r <= FpSpread1.ActiveSheet.RowCount - 1; r += 3)
            {
                FpSpread1.ActiveSheet.Cells[r, 0].CellType = Other2;
            }
            for (r = 2; r <= FpSpread1.ActiveSheet.RowCount - 1; r += 3)
            {
                FpSpread1.ActiveSheet.Cells[r, 0].CellType = Other3;
            }

          

            // Column 0 receives no values, only the flag pictures, so it is kept narrow.
            FpSpread1.ActiveSheet.Columns[0].Width = 30;

            FpSpread1.ActiveSheet.Columns[1].HorizontalAlignment = CellHorizontalAlignment.Left;
            FpSpread1.ActiveSheet.Columns[1].VerticalAlignment = CellVerticalAlignment.Center;
            FpSpread1.ActiveSheet.Cells[0, 1, FpSpread1.ActiveSheet.RowCount - 1, 1].Font = new Font("宋体",10, FontStyle.Bold);
            FpSpread1.ActiveSheet.Columns[1].Width = 220;

            FpSpread1.ActiveSheet.Columns[2].HorizontalAlignment = CellHorizontalAlignment.Center;
            FpSpread1.ActiveSheet.Columns[2].VerticalAlignment = CellVerticalAlignment.Center;
            // Every row of column 2 becomes a checkbox; the values are set to true further down.
            FpSpread1.ActiveSheet.Cells[0, 2, FpSpread1.ActiveSheet.RowCount - 1, 2].CellType = new CheckBoxCellType();
            FpSpread1.ActiveSheet.Columns[2].Width = 42;

            FpSpread1.ActiveSheet.Columns[3].VerticalAlignment = CellVerticalAlignment.Center;
            NumberCellType CellTypeNum = new NumberCellType();
            CellTypeNum.SpinButton = true;
            CellTypeNum.DecimalPlaces = 0;
            // Spinner number cells with no decimals hold the quantities that the total row's
            // formula adds up.
            FpSpread1.ActiveSheet.Cells[0, 3, FpSpread1.ActiveSheet.RowCount - 1, 3].CellType = CellTypeNum;
            FpSpread1.ActiveSheet.Columns[3].Width = 45;

            FpSpread1.ActiveSheet.Columns[4].VerticalAlignment = CellVerticalAlignment.Center;
            CurrencyCellType CellTypeCurrency = new CurrencyCellType();
            FpSpread1.ActiveSheet.Cells[0, 4, FpSpread1.ActiveSheet.RowCount - 1, 4].CellType = CellTypeCurrency;
            FpSpread1.ActiveSheet.Columns[4].Width = 66;

            FpSpread1.ActiveSheet.Columns[5].VerticalAlignment = CellVerticalAlignment.Center;
            MultiOptionCellType MultiOptionKind = new MultiOptionCellType();
            // Two radio options laid out side by side in each cell of column 5.
            MultiOptionKind.Items = new string[] { "Red", "Green" };
            MultiOptionKind.Orientation = FarPoint.Win.RadioOrientation.Horizontal;
            FpSpread1.ActiveSheet.Cells[0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5].CellType = MultiOptionKind;
            FpSpread1.ActiveSheet.Cells[0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5].Font = new Font("宋体",8, FontStyle.Regular);
            FpSpread1.ActiveSheet.Cells[0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5].ForeColor = System.Drawing.Color.Blue;
            FpSpread1.ActiveSheet.Columns[5].Width = 110;

            FpSpread1.ActiveSheet.Columns[6].VerticalAlignment = CellVerticalAlignment.Center;
            FpSpread1.ActiveSheet.Cells[0, 6, FpSpread1.ActiveSheet.RowCount - 1, 6].Font = new Font("宋体",10, FontStyle.Italic);
            FpSpread1.ActiveSheet.Columns[6].Width = 125;

            FpSpread1.ActiveSheet.Columns[7].VerticalAlignment = CellVerticalAlignment.Center;
            HyperLinkCellType linkFarPoint = new HyperLinkCellType();
            linkFarPoint.Link = "http://www.fpoint.com";
            linkFarPoint.Text = "FarPoint";
            // The link area starts at 0 and spans the full length of the display text, so every
            // character of the label is clickable.
            linkFarPoint.LinkArea = new LinkArea(0, linkFarPoint.Text.Length);
            FpSpread1.ActiveSheet.Cells[0, 7, FpSpread1.ActiveSheet.RowCount - 1, 7].CellType = linkFarPoint;
            FpSpread1.ActiveSheet.Columns[7].Width = 70;

            FpSpread1.ActiveSheet.Columns[8].VerticalAlignment = CellVerticalAlignment.Center;
            MaskCellType MaskPhone = new MaskCellType();
            // Each # takes one digit, so the mask expects ten digits. This matches the ten-digit
            // strings GetData builds for the field placed in column 8.
            MaskPhone.Mask = @"(###) ###-####";
            MaskPhone.MaskChar = '_';
            FpSpread1.ActiveSheet.Cells[0, 8, FpSpread1.ActiveSheet.RowCount - 1, 8].CellType = MaskPhone;
            FpSpread1.ActiveSheet.Columns[8].Width = 100;
            FpSpread1.ActiveSheet.Cells[0, 8, FpSpread1.ActiveSheet.RowCount - 1, 8].Font = new Font("宋体",8, FontStyle.Regular);

            FpSpread1.ActiveSheet.Columns[9].VerticalAlignment = CellVerticalAlignment.Center;
            FpSpread1.ActiveSheet.Columns[9].HorizontalAlignment = CellHorizontalAlignment.Center;
            DateTimeCellType dateCell = new DateTimeCellType();
            dateCell.DateTimeFormat = DateTimeFormat.ShortDate;
            FpSpread1.ActiveSheet.Cells[0, 9, FpSpread1.ActiveSheet.RowCount - 1, 9].CellType = dateCell;
            FpSpread1.ActiveSheet.Columns[9].Width = 75;
            FpSpread1.ActiveSheet.Cells[0, 9, FpSpread1.ActiveSheet.RowCount - 1, 9].Font = new Font("宋体",8, FontStyle.Regular);



            // Create array with data
            string[,] items = new string[6, 17];
            // GetData returns System.Array, so the cast back to string[,] is needed for indexed
            // access. The first index picks a field and the second a row.
            items = (string[,])GetData();

            // Fill cells with data
            for (r = 0; r <= 15; r++)
            {
                // Set Text
                FpSpread1.ActiveSheet.Cells[r, 1].Value = items[0, r];
                // Fields map to columns out of order: field 0 to column 1, 1 to 4, 5 to 3, 3 to 6,
                // 2 to 8 and 4 to 9. Only rows 0 to 15 are filled because GetData sets indexes 0
                // to 15 of each field.
                FpSpread1.ActiveSheet.Cells[r, 4].Value = items[1, r];
                FpSpread1.ActiveSheet.Cells[r, 3].Value = items[5, r];
                FpSpread1.ActiveSheet.Cells[r, 6].Value = items[3, r];
                FpSpread1.ActiveSheet.Cells[r, 8].Value = items[2, r];
                FpSpread1.ActiveSheet.Cells[r, 9].Text = items[4, r];
            }

            // Set checkbox values to true
            for (r = 0; r <= FpSpread1.ActiveSheet.RowCount - 1; r++)
            {
                // Every row, the last one included, gets a checked box here. The total-row reset
                // below then replaces that last cell's type and clears its text.
                FpSpread1.ActiveSheet.Cells[r, 2].Value = true;
            }
            // With 20 rows the total row is index 19.
            int LastRow = FpSpread1.ActiveSheet.RowCount - 1;
            FpSpread1.ActiveSheet.Rows[LastRow].BackColor = System.Drawing.Color.Yellow;
            int cl;
            for (cl = 0; cl <= FpSpread1.ActiveSheet.Columns.Count - 1; cl++)
            {
                // Resetting every column of the last row to a general type with empty text removes
                // the flag, checkbox, spinner, mask and other editors set above. The row is left
                // with only the label and the sum.
                FpSpread1.ActiveSheet.Cells[LastRow, cl].CellType = new GeneralCellType();
                FpSpread1.ActiveSheet.Cells[LastRow, cl].Text = "";
            }
            FpSpread1.ActiveSheet.Cells[LastRow, 1].HorizontalAlignment = CellHorizontalAlignment.Right;
            FpSpread1.ActiveSheet.Cells[LastRow, 1].Text = "清单:";
            // With LastRow 19 the formula is SUM(D1:D19). The reference is one-based A1 style, so
            // it covers zero-based rows 0 to 18 of column 3, which is every row above the total.
            FpSpread1.ActiveSheet.Cells[LastRow, 3].Formula = "SUM(D1:D" + LastRow + ")";

            // Lets the user enter formulas into cells while editing.
            FpSpread1.AllowUserFormulas = true;
        }

        /// <summary>
        /// Builds a 6 by 17 string table where the first index is the field and the second the row.
        /// Only rows 0 to 15 are assigned, so index 16 of every field stays null. Numbers and dates
        /// are stored as text.
        /// </summary>
        public System.Array GetData()
        {
            string[,] items = new string[6, 17];
            // Because agg is typed as object, agg + a string is string concatenation. It prefixes
            // three digits to each seven-digit entry, giving the ten digits the phone mask
            // expects.
            object agg = "555";
            items[0, 0] = "Chai";
            items[0, 1] = "Chang";
            items[0, 2] = "Aniseed Syrup";
            items[0, 3] = "Chef Antons Cajun Seasoning";
            items[0, 4] = "Chef Anton Gumbo Mix";
            items[0, 5] = "Grandma's Boysenberry Spread";
            items[0, 6] = "Uncle Bob's Organic Dried Pears";
            items[0, 7] = "Northwoods Cranberry Sauce";
            items[0, 8] = "Mishi Kobe Niku";
            items[0, 9] = "Ikura";
            items[0, 10] = "Queso Cabrales";
            items[0, 11] = "Queso Manchego La Pastora";
            items[0, 12] = "Konbu";
            items[0, 13] = "Tofu";
            items[0, 14] = "Genen Shouyu";
            items[0, 15] = "Pavlova";
            items[1, 0] = "13";
            items[1, 1] = "2.6";
            items[1, 2] = "100";
            items[1, 3] = "19.50";
            items[1, 4] = "8.75";
            items[1, 5] = "1.25";
            items[1, 6] = "36.35";
            items[1, 7] = "18.00";
            items[1, 8] = "213";
            items[1, 9] = "10.35";
            items[1, 10] = "12.43";
            items[1, 11] = "91.95";
            items[1, 12] = "1.25";
            items[1, 13] = "14";
            items[1, 14] = "17.25";
            items[1, 15] = "3";
            items[2, 0] = agg + "4024033";
            items[2, 1] = agg + "4892635";
            items[2, 2] = agg + "1084765";
            items[2, 3] = agg + "9237645";
            items[2, 4] = agg + "2923478";
            items[2, 5] = agg + "2905784";
            items[2, 6] = agg + "6943734";
            items[2, 7] = agg + "8276364";
            items[2, 8] = agg + "7188334";
            items[2, 9] = agg + "1894633";
            items[2, 10] = agg + "5189274";
            items[2, 11] = agg + "9476123";
            items[2, 12] = agg + "1085763";
            items[2, 13] = agg + "4827192";
            items[2, 14] = agg + "2947462";
            items[2, 15] = agg + "9272105";
            items[3, 0] = "Charlotte Cooper";
            items[3, 1] = "Shelley Burke";
            items[3, 2] = "Regina Murphy ";
            items[3, 3] = "Yoshi Nagase";
            items[3, 4] = "Eliane Noz";
            items[3, 5] = "Mayumi Ohno";
            items[3, 6] = "Ian Devling";
            items[3, 7] = "Peter Wilson";
            items[3, 8] = "Lars Peterson";
            items[3, 9] = "Carlos Diaz";
            items[3, 10] = "Petra Winkler";
            items[3, 11] = "Martin Bein";
            items[3, 12] = "Sven Petersen";
            items[3, 13] = "Elio Rossi";
            items[3, 14] = "Beate Vileid";
            items[3, 15] = "Cheryl Saylor";
            items[4, 0] = "7/3/2004";
            items[4, 1] = "8/30/2004";
            items[4, 2] = "7/14/2004";
            items[4, 3] = "7/6/2004";
            items[4, 4] = "8/1/2004";
            items[4, 5] = "8/23/2004";
            items[4, 6] = "8/06/2004";
            items[4, 7] = "8/12/2004";
            items[4, 8] = "7/27/2004";
            items[4, 9] = "7/01/2004";
            items[4, 10] = "8/9/2004";
            items[4, 11] = "8/7/2004";
            items[4, 12] = "7/13/2004";
            items[4, 13] = "7/26/2004";
            items[4, 14] = "8/10/2004";
            items[4, 15] = "8/12/2004";
            items[5, 0] = "10";
            items[5, 1] = "125";
            items[5, 2] = "18";
            items[5, 3] = "937";
            items[5, 4] = "892";
            items[5, 5] = "3";
            items[5, 6] = "11";
            items[5, 7] = "83";
            items[5, 8] = "39";
            items[5, 9] = "92";
            items[5, 10] = "27";
            items[5, 11] = "34";
            items[5, 12] = "18";
            items[5, 13] = "8";
            items[5, 14] = "189";
            items[5, 15] = "112";
            return (System.Array)items;
        }

        private void nrTop_ValueChanged(object sender, EventArgs e)
        {
            // Writes the box's value to the top padding of the active cell. The box caps at 9999,
            // so Convert.ToInt16 stays within short range. This also runs when the click handler
            // loads the boxes, writing back the value just read.
            FpSpread1.ActiveSheet.ActiveCell.CellPadding.Top = Convert.ToInt16(nrTop.Value);
        }

        private void nrLeft_ValueChanged(object sender, EventArgs e)
        {
            // Same as the top handler, for the left side of the active cell's padding.
            FpSpread1.ActiveSheet.ActiveCell.CellPadding.Left = Convert.ToInt16(nrLeft.Value);
        }

        private void nrRight_ValueChanged(object sender, EventArgs e)
        {
            // Same as the top handler, for the right side of the active cell's padding.
            FpSpread1.ActiveSheet.ActiveCell.CellPadding.Right = Convert.ToInt16(nrRight.Value);
        }

        private void nrBottom_ValueChanged(object sender, EventArgs e)
        {
            // Same as the top handler, for the bottom side of the active cell's padding.
            FpSpread1.ActiveSheet.ActiveCell.CellPadding.Bottom = Convert.ToInt16(nrBottom.Value);
        }



    }
}
