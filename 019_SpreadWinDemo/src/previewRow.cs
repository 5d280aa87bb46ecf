/*
 * Builds a 20-row, 10-column demo sheet in the spread control, fills it with typed cells and
 * sample values, and lets the user change the sheet's preview row through the controls in the
 * settings group. On load, the row and column counts are set first. CreateData then assigns cell
 * types, widths, fonts and values, taking its values from GetData. Only after that are the preview
 * row options and the column-index spinner set up. Each event handler writes one property of
 * ActiveSheet.PreviewRowInfo directly, so the sheet itself holds all the state and the form keeps
 * no copy of the settings.
 */
using FarPoint.Win;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.CellType;
using System;
using System.Drawing;
using System.Windows.Forms;

namespace SpreadWinDemo
{
    public partial class previewRow : Form
    {        

        //Default constructor
        public previewRow()
        {
            // InitializeComponent creates the controls and attaches every event handler, including
            // Load, so it must run before anything touches FpSpread1 or the settings controls.
            InitializeComponent();
        }
       
        /// <summary>
        /// Runs once when the form is first shown. Sizing the sheet must come before CreateData,
        /// and the spinner bounds must come after the column count is known.
        /// </summary>
        private void previewRow_Load(object sender, System.EventArgs e)
        {           
            // CreateData reads RowCount and Columns.Count at the moment it runs, so its loops,
            // ranges and lastRow are sized by these counts.
            FpSpread1.ActiveSheet.Rows.Count = 20;
          FpSpread1.ActiveSheet.Columns.Count = 10;
            //Populates the data into spread
            CreateData();
            // ColumnIndex 1 points the preview row at the column that CreateData fills with the
            // names from row 0 of GetData's array.
            FpSpread1.ActiveSheet.PreviewRowInfo.Visible = true;
            FpSpread1.ActiveSheet.PreviewRowInfo.ColumnIndex = 1;
            FpSpread1.ActiveSheet.PreviewRowInfo.BackColor = Color.LightGreen;
            numericUpDownColumnIndex.Minimum = 0;
            // With 10 columns the Maximum is 9, so the spinner can only offer indices 0 to 9 that
            // exist on the sheet. Its ValueChanged handler therefore never passes an out-of-range
            // column.
            numericUpDownColumnIndex.Maximum = FpSpread1.ActiveSheet.Columns.Count - 1;
            // ckVisible starts unchecked, so setting it to true raises CheckedChanged. That
            // handler writes the same true value back to PreviewRowInfo.Visible, a harmless round
            // trip.
            ckVisible.Checked = FpSpread1.ActiveSheet.PreviewRowInfo.Visible;           
        }

        //Populates the data into spread
        public void CreateData()
        {
            // Each image comes from an embedded resource named with the default namespace prefix.
            // GetManifestResourceStream returns null when no resource has that name, and the
            // Bitmap constructor then throws, so all three jpg files must be embedded under
            // exactly these names.
            System.IO.Stream stream = null;
            //image for flag_blue
            stream = this.GetType().Assembly.GetManifestResourceStream("SpreadWinDemo.flag_blue.jpg");
            System.Drawing.Bitmap img = new System.Drawing.Bitmap(stream);
            //image for flag_green
            stream = this.GetType().Assembly.GetManifestResourceStream("SpreadWinDemo.flag_green.jpg");
            System.Drawing.Bitmap img1 = new System.Drawing.Bitmap(stream);
            //image for flag_red
            stream = this.GetType().Assembly.GetManifestResourceStream("SpreadWinDemo.flag_red.jpg");
            System.Drawing.Bitmap img2 = new System.Drawing.Bitmap(stream);
            //Sets the Background Image into the image for cell type general
            GeneralCellType type1 = new GeneralCellType();
            // Each GeneralCellType carries its own flag image, centered as a background. One cell
            // type object is shared by every cell it is assigned to.
            type1.BackgroundImage = new FarPoint.Win.Picture(img, RenderStyle.Normal, Color.White, HorizontalAlignment.Center, VerticalAlignment.Center);
            //Sets the Background Image into the image for cell type general
            GeneralCellType type2 = new GeneralCellType();
            type2.BackgroundImage = new FarPoint.Win.Picture(img1, RenderStyle.Normal, Color.White, HorizontalAlignment.Center, VerticalAlignment.Center);
            //Sets the Background Image into the image for cell type general
            GeneralCellType type3 = new GeneralCellType();
            type3.BackgroundImage = new FarPoint.Win.Picture(img2, RenderStyle.Normal, Color.White, HorizontalAlignment.Center, VerticalAlignment.Center);            
            //For Assigning cell type
            for (int i = 0; i <= FpSpread1.ActiveSheet.RowCount - 1; i += 3)            
                FpSpread1.ActiveSheet.Cells[i, 0].CellType = type1;
            // Together with the loops on either side, this strides by 3 from offsets 0, 1 and 2,
            // so column 0 cycles through the three flags. With 20 rows, rows 0,3,…,18 get type1,
            // rows 1,4,…,19 get type2 and rows 2,5,…,17 get type3. Row 19 is overwritten later by
            // the summary-row loop.
            for (int i = 1; i <= FpSpread1.ActiveSheet.RowCount - 1; i += 3)
                FpSpread1.ActiveSheet.Cells[i, 0].CellType = type2;
            for (int i = 2; i <= FpSpread1.ActiveSheet.RowCount - 1; i += 3)
                FpSpread1.ActiveSheet.Cells[i, 0].CellType = type3;

            // Sets the column width.
            FpSpread1.ActiveSheet.Columns[0].Width = 30;
            // Sets the column alignment.
            FpSpread1.ActiveSheet.Columns[1].HorizontalAlignment = CellHorizontalAlignment.Left;
            // Cells[r1, c1, r2, c2] addresses a block of cells. Here and below it spans rows 0 to
            // RowCount-1 of a single column, so each setting covers the whole column.
            FpSpread1.ActiveSheet.Columns[1].VerticalAlignment = CellVerticalAlignment.Center;
            //Sets the font for the cells
            FpSpread1.ActiveSheet.Cells[0, 1, FpSpread1.ActiveSheet.RowCount - 1, 1].Font = new Font("宋体", 10, FontStyle.Bold);            

            FpSpread1.ActiveSheet.Columns[1].Width = 220;
            FpSpread1.ActiveSheet.Columns[2].HorizontalAlignment = CellHorizontalAlignment.Center;
            FpSpread1.ActiveSheet.Columns[2].VerticalAlignment = CellVerticalAlignment.Center;
            //creates celltype checkbox for the range of cells and sets the cell type
            FarPoint.Win.Spread.CellType.CheckBoxCellType checkCell = new FarPoint.Win.Spread.CellType.CheckBoxCellType();
            // Every cell in column 2 is a checkbox. The loop after the data fill sets all of them
            // to true.
            FpSpread1.ActiveSheet.Cells[0, 2, FpSpread1.ActiveSheet.RowCount - 1, 2].CellType = checkCell;
            FpSpread1.ActiveSheet.Columns[2].Width = 42;
            FpSpread1.ActiveSheet.Columns[3].VerticalAlignment = CellVerticalAlignment.Center;
            //creates celltype number for the range of cells and sets the cell type            
            NumberCellType numCell = new NumberCellType();
            // Spin buttons with zero decimal places make column 3 an integer column. It receives
            // the quantities from row 5 of the data array and holds the SUM formula in the last
            // row.
            numCell.SpinButton = true;
            numCell.DecimalPlaces = 0;
            FpSpread1.ActiveSheet.Cells[0, 3, FpSpread1.ActiveSheet.RowCount - 1, 3].CellType = numCell;
            FpSpread1.ActiveSheet.Columns[3].Width = 45;
            FpSpread1.ActiveSheet.Columns[4].VerticalAlignment = CellVerticalAlignment.Center;
            //creates celltype currency for the range of cells and sets the cell type
            CurrencyCellType currencyCell = new CurrencyCellType();
            // Column 4 shows the price strings from row 1 of the data array, formatted as
            // currency.
            FpSpread1.ActiveSheet.Cells[0, 4, FpSpread1.ActiveSheet.RowCount - 1, 4].CellType = currencyCell;
            FpSpread1.ActiveSheet.Columns[4].Width = 66;
            FpSpread1.ActiveSheet.Columns[5].VerticalAlignment = CellVerticalAlignment.Center;
            //creates celltype multioption for the range of cells and sets the cell type
            MultiOptionCellType multiOptionCell = new MultiOptionCellType();
            multiOptionCell.Items = new string[] { "Red", "Green" };
            // The two options are laid out side by side, which is why column 5 is widened to 110
            // and given a smaller font.
            multiOptionCell.Orientation = RadioOrientation.Horizontal;
            FpSpread1.ActiveSheet.Cells[0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5].CellType = multiOptionCell;
            //Sets the font and the fore color for the cells           
            FpSpread1.ActiveSheet.Cells[0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5].Font = new System.Drawing.Font("宋体", 8, System.Drawing.FontStyle.Regular);
            FpSpread1.ActiveSheet.Cells[0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5].ForeColor = Color.Blue;
            FpSpread1.ActiveSheet.Columns[5].Width = 110;
            FpSpread1.ActiveSheet.Columns[6].VerticalAlignment = CellVerticalAlignment.Center;           
            FpSpread1.ActiveSheet.Cells[0, 6, FpSpread1.ActiveSheet.RowCount - 1, 6].Font = new System.Drawing.Font("宋体", 10, FontStyle.Italic);            
            FpSpread1.ActiveSheet.Columns[6].Width = 125;
            FpSpread1.ActiveSheet.Columns[7].VerticalAlignment = CellVerticalAlignment.Center;
            //creates celltype Hyperlink for the range of cells and sets the cell type
            HyperLinkCellType linkCell = new HyperLinkCellType();
            linkCell.Link = "http://www.fpoint.com";
            linkCell.Text = "FarPoint";
            // The LinkArea runs from character 0 for Text.Length characters, so the whole display
            // text is clickable rather than only part of it.
            linkCell.LinkArea = new LinkArea(0, linkCell.Text.Length);
            FpSpread1.ActiveSheet.Cells[0, 7, FpSpread1.ActiveSheet.RowCount - 1, 7].CellType = linkCell;
            FpSpread1.ActiveSheet.Columns[7].Width = 70;
            FpSpread1.ActiveSheet.Columns[8].VerticalAlignment = CellVerticalAlignment.Center;
            //creates celltype mask for the range of cells and sets the cell type
            MaskCellType maskCell = new MaskCellType();
            // Each '#' accepts one digit, so the mask takes ten digits. Every entry in row 2 of
            // the data array is a 3-character prefix joined to 7 digits, exactly ten characters.
            maskCell.Mask = "(###) ###-####";
            maskCell.MaskChar = '_';
            FpSpread1.ActiveSheet.Cells[0, 8, FpSpread1.ActiveSheet.RowCount - 1, 8].CellType = maskCell;
            FpSpread1.ActiveSheet.Columns[8].Width = 100;
            //Assigns the font for the cells
            FpSpread1.ActiveSheet.Cells[0, 8, FpSpread1.ActiveSheet.RowCount - 1, 8].Font = new System.Drawing.Font("宋体", 8, FontStyle.Regular);
            FpSpread1.ActiveSheet.Columns[9].VerticalAlignment = CellVerticalAlignment.Center;
            FpSpread1.ActiveSheet.Columns[9].HorizontalAlignment = CellHorizontalAlignment.Center;
            //creates celltype datetime for the range of cells and sets the cell type
            DateTimeCellType dateCell = new DateTimeCellType();
            // The dates in column 9 are assigned through Text, not Value, in the fill loop below.
            dateCell.DateTimeFormat = DateTimeFormat.ShortDate;
            FpSpread1.ActiveSheet.Cells[0, 9, FpSpread1.ActiveSheet.RowCount - 1, 9].CellType = dateCell;
            FpSpread1.ActiveSheet.Columns[9].Width = 75;
            //Assigns the cell font type
            FpSpread1.ActiveSheet.Cells[0, 9, FpSpread1.ActiveSheet.RowCount - 1, 9].Font = new System.Drawing.Font("宋体", 8, FontStyle.Regular);
            //array of data items
            String[,] array = new String[6, 17];
            // GetData is declared to return System.Array, so this cast restores two-dimensional
            // string indexing. It would throw InvalidCastException if GetData returned any other
            // array type.
            array = (String[,])GetData();
            // The bound 15 is fixed and matches the 16 filled entries per row of GetData's array,
            // so the sheet needs at least 16 rows. Rows 16 to 19 stay empty, and row 19 becomes
            // the summary row. Mapping from array row to sheet column: 0→1, 1→4, 5→3, 3→6, 2→8,
            // 4→9.
            for (int i = 0; i <= 15; i++)
            {
                FpSpread1.ActiveSheet.Cells[i, 1].Value = array[0, i];
                FpSpread1.ActiveSheet.Cells[i, 4].Value = array[1, i];
                FpSpread1.ActiveSheet.Cells[i, 3].Value = array[5, i];
                FpSpread1.ActiveSheet.Cells[i, 6].Value = array[3, i];
                FpSpread1.ActiveSheet.Cells[i, 8].Value = array[2, i];
                FpSpread1.ActiveSheet.Cells[i, 9].Text = array[4, i];
            }
            // This loop also reaches the last row, but the summary-row loop below replaces that
            // row's checkbox and clears its text.
            for (int i = 0; i <= FpSpread1.ActiveSheet.RowCount - 1; i++)            
                FpSpread1.ActiveSheet.Cells[i, 2].Value = true;            
            // With 20 rows, lastRow is the zero-based index 19.
            int lastRow = FpSpread1.ActiveSheet.RowCount - 1;           

            // Sets the back color of the row
            FpSpread1.ActiveSheet.Rows[lastRow].BackColor = System.Drawing.Color.Yellow;
            // Replacing each summary-row cell type with a plain GeneralCellType and clearing its
            // text removes the flag, checkbox, spinner and other editors from that row. Only the
            // label and the total are left.
            for (int i = 0; i <= FpSpread1.ActiveSheet.Columns.Count - 1; i++)
            {
                FpSpread1.ActiveSheet.Cells[lastRow, i].CellType = new GeneralCellType();
                FpSpread1.ActiveSheet.Cells[lastRow, i].Text = "";
            }
            FpSpread1.ActiveSheet.Cells[lastRow, 1].HorizontalAlignment = CellHorizontalAlignment.Right;
            // The label sits right-aligned in column 1, next to the total in column 3.
            FpSpread1.ActiveSheet.Cells[lastRow, 1].Text = "清单:";
            // A1 references are 1-based, so the zero-based lastRow equals the 1-based number of
            // the row above the summary row. With lastRow 19 this builds "SUM(D1:D19)": column D
            // (index 3) over sheet rows 0 to 18, which leaves out the formula's own row.
            FpSpread1.ActiveSheet.Cells[lastRow, 3].Formula = "SUM(D1:D" + lastRow + ")";
            FpSpread1.AllowUserFormulas = true;
        }

        //function to assigns items for the spread
        public System.Array GetData() 
        {
            // Six rows of 17 slots, of which only slots 0 to 15 are filled. Slot 16 stays null and
            // CreateData never reads it. Each row of this array feeds one sheet column, as mapped
            // in CreateData's fill loop.
            String[,] comboArray = new String[6, 17];
            // Because orderinterface is an object, each + below is string concatenation through
            // ToString, giving a 10-character digit string per entry.
            object orderinterface = "555";
            comboArray[0, 0] = "Chai";
            comboArray[0, 1] = "Chang";
            comboArray[0, 2] = "Aniseed Syrup";
            comboArray[0, 3] = "Chef Antons Cajun Seasoning";
            comboArray[0, 4] = "Chef Anton Gumbo Mix";
            comboArray[0, 5] = "Grandma's Boysenberry Spread";
            comboArray[0, 6] = "Uncle Bob's Organic Dried Pears";
            comboArray[0, 7] = "Northwoods Cranberry Sauce";
            comboArray[0, 8] = "Mishi Kobe Niku";
            comboArray[0, 9] = "Ikura";
            comboArray[0, 10] = "Queso Cabrales";
            comboArray[0, 11] = "Queso Manchego La Pastora";
            comboArray[0, 12] = "Konbu";
            comboArray[0, 13] = "Tofu";
            comboArray[0, 14] = "Genen Shouyu";
            comboArray[0, 15] = "Pavlova";
            comboArray[1, 0] = "13";
            comboArray[1, 1] = "2.6";
            comboArray[1, 2] = "100";
            comboArray[1, 3] = "19.50";
            comboArray[1, 4] = "8.75";
            comboArray[1, 5] = "1.25";
            comboArray[1, 6] = "36.35";
            comboArray[1, 7] = "18.00";
            comboArray[1, 8] = "213";
            comboArray[1, 9] = "10.35";
            comboArray[1, 10] = "12.43";
            comboArray[1, 11] = "91.95";
            comboArray[1, 12] = "1.25";
            comboArray[1, 13] = "14";
            comboArray[1, 14] = "17.25";
            comboArray[1, 15] = "3";
            comboArray[2, 0] = orderinterface + "4024033";
            comboArray[2, 1] = orderinterface + "4892635";
            comboArray[2, 2] = orderinterface + "1084765";
            comboArray[2, 3] = orderinterface + "9237645";
            comboArray[2, 4] = orderinterface + "2923478";
            comboArray[2, 5] = orderinterface + "2905784";
            comboArray[2, 6] = orderinterface + "6943734";
            comboArray[2, 7] = orderinterface + "8276364";
            comboArray[2, 8] = orderinterface + "7188334";
            comboArray[2, 9] = orderinterface + "1894633";
            comboArray[2, 10] = orderinterface + "5189274";
            comboArray[2, 11] = orderinterface + "9476123";
            comboArray[2, 12] = orderinterface + "1085763";
            comboArray[2, 13] = orderinterface + "4827192";
            comboArray[2, 14] = orderinterface + "2947462";
            comboArray[2, 15] = orderinterface + "9272105";
            comboArray[3, 0] = "Charlotte Cooper";
            comboArray[3, 1] = "Shelley Burke";
            comboArray[3, 2] = "Regina Murphy ";
            comboArray[3, 3] = "Yoshi Nagase";
            comboArray[3, 4] = "Eliane Noz";
            comboArray[3, 5] = "Mayumi Ohno";
            comboArray[3, 6] = "Ian Devling";
            comboArray[3, 7] = "Peter Wilson";
            comboArray[3, 8] = "Lars Peterson";
            comboArray[3, 9] = "Carlos Diaz";
            comboArray[3, 10] = "Petra Winkler";
            comboArray[3, 11] = "Martin Bein";
            comboArray[3, 12] = "Sven Petersen";
            comboArray[3, 13] = "Elio Rossi";
            comboArray[3, 14] = "Beate Vileid";
            comboArray[3, 15] = "Cheryl Saylor";
            comboArray[4, 0] = "7/3/2004";
            comboArray[4, 1] = "8/30/2004";
            comboArray[4, 2] = "7/14/2004";
            comboArray[4, 3] = "7/6/2004";
            comboArray[4, 4] = "8/1/2004";
            comboArray[4, 5] = "8/23/2004";
            comboArray[4, 6] = "8/06/2004";
            comboArray[4, 7] = "8/12/2004";
            comboArray[4, 8] = "7/27/2004";
            comboArray[4, 9] = "7/01/2004";
            comboArray[4, 10] = "8/9/2004";
            comboArray[4, 11] = "8/7/2004";
            comboArray[4, 12] = "7/13/2004";
            comboArray[4, 13] = "7/26/2004";
            comboArray[4, 14] = "8/10/2004";
            comboArray[4, 15] = "8/12/2004";
            comboArray[5, 0] = "10";
            comboArray[5, 1] = "125";
            comboArray[5, 2] = "18";
            comboArray[5, 3] = "937";
            comboArray[5, 4] = "892";
            comboArray[5, 5] = "3";
            comboArray[5, 6] = "11";
            comboArray[5, 7] = "83";
            comboArray[5, 8] = "39";
            comboArray[5, 9] = "92";
            comboArray[5, 10] = "27";
            comboArray[5, 11] = "34";
            comboArray[5, 12] = "18";
            comboArray[5, 13] = "8";
            comboArray[5, 14] = "189";
            comboArray[5, 15] = "112";
            return comboArray;
        }

        //Shows or hides the preview row.
        private void ckVisible_CheckedChanged(object sender, System.EventArgs e)
        {
            // This passes the checkbox state straight to the sheet. Unlike the color handlers, it
            // does not call Refresh.
            FpSpread1.ActiveSheet.PreviewRowInfo.Visible = ckVisible.Checked;            
        }

        //Sets the background color of the preview row when the user chooses a color in the color dialog.
        private void btnBackColor_Click(object sender, System.EventArgs e)
        {
            // Seeding the dialog with the current color means a cancelled dialog leaves
            // colorDialog1.Color unchanged. The Equals check then finds no difference, and nothing
            // is assigned or repainted, even though ShowDialog's result is not checked.
            colorDialog1.Color = FpSpread1.ActiveSheet.PreviewRowInfo.BackColor;
            colorDialog1.ShowDialog();
            System.Drawing.Color chosenColor = colorDialog1.Color;
            // Color.Equals compares the name state as well as the ARGB value. A named color and
            // the same ARGB chosen as a custom color therefore count as different and still cause
            // an assignment and a repaint.
            if (!chosenColor.Equals(FpSpread1.ActiveSheet.PreviewRowInfo.BackColor))
            {
                FpSpread1.ActiveSheet.PreviewRowInfo.BackColor = chosenColor;
                FpSpread1.Refresh();
            }            
        }

        //Sets the foreground (text) color for the preview row.
        private void btnForeColor_Click(object sender, System.EventArgs e)
        {
            // Works the same way as the background handler: seed, show, then assign and refresh
            // only when the chosen color differs from the current ForeColor.
            colorDialog1.Color = FpSpread1.ActiveSheet.PreviewRowInfo.ForeColor;
            colorDialog1.ShowDialog();
            System.Drawing.Color chosenColor = colorDialog1.Color;
            if (!chosenColor.Equals(FpSpread1.ActiveSheet.PreviewRowInfo.ForeColor))
            {
                FpSpread1.ActiveSheet.PreviewRowInfo.ForeColor = chosenColor;
                FpSpread1.Refresh();
            }
        }

        //Sets the horizontal alignment for the contents of the preview row .
        private void cboAlignment_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // The case strings match the five items added to cboAlignment in the designer. Any
            // other text falls through every case and leaves the preview alignment unchanged.
            switch (cboAlignment.SelectedItem.ToString())
            {
                case "Left":
                    FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = HorizontalAlignment.Left;
                    break;
                case "Center":
                    FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = HorizontalAlignment.Center;
                    break;
                case "Right":
                    FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = HorizontalAlignment.Right;
                    break;
                case "Justify":
                    FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = HorizontalAlignment.Justify;
                    break;
                case "Distributed":
                    FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = HorizontalAlignment.Distributed;
                    break;
            }
        }

        //Sets the index of the column that displays contents in the preview row.
        private void numericUpDownColumnIndex_ValueChanged(object sender, System.EventArgs e)
        {
            // The spinner bounds keep the value between 0 and 9, so the conversion to a 16-bit
            // integer cannot overflow. Convert.ToInt16 rounds any fractional decimal to the
            // nearest integer.
            FpSpread1.ActiveSheet.PreviewRowInfo.ColumnIndex = Convert.ToInt16(numericUpDownColumnIndex.Value);
        }       
    }
}
