/*
 * Builds a Windows Forms page with a 20-row, 10-column spreadsheet of sample inventory data, where
 * each column uses its own cell type, and lets the user change the padding of the active cell. On
 * load, the sheet is sized first and then CreateData runs. CreateData styles every column, copies
 * rows from the string table that GetData returns, and turns the last row into a summary row with
 * a SUM formula. Four spinners write their values into the active cell's padding whenever they
 * change. A mouse-up on the sheet copies that cell's padding back into the spinners, so the
 * spinners and the cell stay in step.
 */
using System;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.CellType;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing.Imaging;

namespace FarPoint.Win.ResourcePortal
{

    #region Form Level

    /// <summary>
    /// The form owns the spreadsheet, a coloured header panel and a group of four padding spinners,
    /// all created in InitializeComponent.
    /// </summary>
    public class cellPadding : Form
    {
        /// <summary>
        /// Holds the designer components that Dispose releases, and Dispose checks it for null
        /// first.
        /// </summary>
        private IContainer components;

        /// <summary>
        /// The spreadsheet control; its single sheet is SheetView1, which InitializeComponent adds
        /// to its Sheets collection.
        /// </summary>
        internal FarPoint.Win.Spread.FpSpread FpSpread1;
        internal FarPoint.Win.Spread.SheetView SheetView1;
        /// <summary>
        /// Header panel docked to the top, holding the two title labels that the constructor passes
        /// to the layout helper.
        /// </summary>
        private Panel panel1;
        internal Label Label2;
        internal Label Label1;
        private GroupBox groupBox1;
        /// <summary>
        /// The four spinners, one per side, are linked to the active cell's CellPadding both ways:
        /// their ValueChanged handlers write to it, and FpSpread1_MouseUp reads from it.
        /// </summary>
        private NumericUpDown nrBottom;
        private NumericUpDown nrRight;
        private NumericUpDown nrLeft;
        private NumericUpDown nrTop;
        private Label label7;
        private Label label6;
        private Label label4;
        private Label label5;

        #endregion


        #region constructors and initialize methods

        public cellPadding()
        {

            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            // Must run after InitializeComponent, because panel1 and the labels do not exist
            // before then.
            LayoutHelper.RelayoutPanel(panel1, Label1, Label2);

            FpSpread1.CellClick += new CellClickEventHandler(FpSpread1_CellClick);
        }

        protected override void OnParentChanged(EventArgs e)
        {
            // The base call comes first so normal parent handling happens before this form adjusts
            // its own font and colour.
            base.OnParentChanged(e);

            //only reset when this sample is not top form
            if (!(Parent is Form))
            {
                //need to reset these 2 proerties for the form to display correctly
                if (Font != null)
                    Font = new Font(Font, FontStyle.Regular);

                ForeColor = SystemColors.ControlText;
            }
        }
        #endregion

        #region events


        private void FpSpread1_CellClick(object sender, CellClickEventArgs e)
        {

        }

        private void cellPadding_Load(object sender, System.EventArgs e)
        {
            // The sheet is sized before CreateData because every range and loop there is bounded
            // by RowCount - 1, so the summary row lands at index 19.
            FpSpread1.ActiveSheet.Rows.Count = 20;
            FpSpread1.ActiveSheet.Columns.Count = 10;
            CreateData();
        }

        public void CreateData()
        {
            System.IO.Stream s = null;
            // Each image is read from an embedded resource stream in this assembly, one stream per
            // flag, and the variable s is reused for all three.
            s = GetType().Assembly.GetManifestResourceStream(@"FarPoint.Win.ResourcePortal.flag_blue.jpg");
            Bitmap flagBlue = new Bitmap(s);
            s = GetType().Assembly.GetManifestResourceStream(@"FarPoint.Win.ResourcePortal.flag_green.jpg");
            Bitmap flagGreen = new Bitmap(s);
            s = GetType().Assembly.GetManifestResourceStream(@"FarPoint.Win.ResourcePortal.flag_red.jpg");
            Bitmap flagRed = new Bitmap(s);


            // Three shared cell types, each with one flag image centred as the background and a
            // white background colour for the picture.
            GeneralCellType ct1 = new GeneralCellType();
            ct1.BackgroundImage = new Picture(flagBlue, RenderStyle.Normal, Color.White, HorizontalAlignment.Center, VerticalAlignment.Center);
            GeneralCellType ct2 = new GeneralCellType();
            ct2.BackgroundImage = new Picture(flagGreen, RenderStyle.Normal, Color.White, HorizontalAlignment.Center, VerticalAlignment.Center);
            GeneralCellType ct3 = new GeneralCellType();
            ct3.BackgroundImage = new Picture(flagRed, RenderStyle.Normal, Color.White, HorizontalAlignment.Center, VerticalAlignment.Center);


            // The three loops step by 3 from offsets 0, 1 and 2, so row i gets the blue, green or
            // red flag as i % 3 is 0, 1 or 2. Row 19 gets green here but loses it later when the
            // summary row is reset.
            for (int i = 0; i <= FpSpread1.ActiveSheet.RowCount - 1; i += 3)
            {

                FpSpread1.ActiveSheet.Cells[i, 0].CellType = ct1;

            }
            for (int i = 1; i <= FpSpread1.ActiveSheet.RowCount - 1; i += 3)
            {
                FpSpread1.ActiveSheet.Cells[i, 0].CellType = ct2;

            }
            for (int i = 2; i <= FpSpread1.ActiveSheet.RowCount - 1; i += 3)
            {
                FpSpread1.ActiveSheet.Cells[i, 0].CellType = ct3;
            }
            FpSpread1.ActiveSheet.Columns[0].Width = 30;

            //Product          
            FpSpread1.ActiveSheet.Columns[1].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left;
            FpSpread1.ActiveSheet.Columns[1].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
            // The cell range runs from row 0 to the last row in one column, so the font applies to
            // the whole column, including the summary row.
            FpSpread1.ActiveSheet.Cells[0, 1, FpSpread1.ActiveSheet.RowCount - 1, 1].Font = new System.Drawing.Font("宋体", 10, FontStyle.Bold);
            FpSpread1.ActiveSheet.Columns[1].Width = 220;

            //In Stock          
                        FpSpread1.ActiveSheet.Columns[2].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
            FpSpread1.ActiveSheet.Columns[2].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
            // Every row gets a checkbox cell here; the loop further down then sets all of them to
            // checked.
            FpSpread1.ActiveSheet.Cells[0, 2, FpSpread1.ActiveSheet.RowCount - 1, 2].CellType = new CheckBoxCellType();
            FpSpread1.ActiveSheet.Columns[2].Width = 42;

            //Reorder Level
            
            FpSpread1.ActiveSheet.Columns[3].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
            NumberCellType nt1 = new NumberCellType();
            // Shows spin buttons and no decimal places, so this column holds whole numbers that
            // the summary formula adds up.
            nt1.SpinButton = true;
            nt1.DecimalPlaces = 0;
            FpSpread1.ActiveSheet.Cells[0, 3, FpSpread1.ActiveSheet.RowCount - 1, 3].CellType = nt1;
            FpSpread1.ActiveSheet.Columns[3].Width = 45;


            //Unit Price          
            FpSpread1.ActiveSheet.Columns[4].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
            CurrencyCellType ct = new CurrencyCellType();
            FpSpread1.ActiveSheet.Cells[0, 4, FpSpread1.ActiveSheet.RowCount - 1, 4].CellType = ct;
            FpSpread1.ActiveSheet.Columns[4].Width = 66;

            //Ordered           
            FpSpread1.ActiveSheet.Columns[5].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
            FarPoint.Win.Spread.CellType.MultiOptionCellType oct = new MultiOptionCellType();
            // The two options are laid out side by side, which is why this column is set wider, at
            // 110.
            oct.Items = new string[] { "Red", "Green" };
            oct.Orientation = RadioOrientation.Horizontal;
            FpSpread1.ActiveSheet.Cells[0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5].CellType = oct;
            FpSpread1.ActiveSheet.Cells[0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5].Font = new System.Drawing.Font("宋体", 8, FontStyle.Regular);
            FpSpread1.ActiveSheet.Cells[0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5].ForeColor = System.Drawing.Color.Blue;
            FpSpread1.ActiveSheet.Columns[5].Width = 110;


            //Contact Name          
            FpSpread1.ActiveSheet.Columns[6].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
            FpSpread1.ActiveSheet.Cells[0, 6, FpSpread1.ActiveSheet.RowCount - 1, 6].Font = new System.Drawing.Font("宋体", 10, FontStyle.Italic);
            FpSpread1.ActiveSheet.Columns[6].Width = 125;
            FpSpread1.ActiveSheet.Columns[7].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
            HyperLinkCellType hct = new HyperLinkCellType();
            hct.Link = "http://www.spreadvendor.example";
            hct.Text = "Vendor";
            // The link area starts at character 0 and spans the whole caption: 6 characters for
            // "Vendor".
            hct.LinkArea = new System.Windows.Forms.LinkArea(0, hct.Text.Length);
            FpSpread1.ActiveSheet.Cells[0, 7, FpSpread1.ActiveSheet.RowCount - 1, 7].CellType = hct;
            FpSpread1.ActiveSheet.Columns[7].Width = 70;


            //Phone           
            FpSpread1.ActiveSheet.Columns[8].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
            MaskCellType mct = new MaskCellType();
            // The mask has ten # slots. Each phone string below is a three-digit prefix plus seven
            // digits, which makes ten digits and fills the mask exactly.
            mct.Mask = "(###) ###-####";
            mct.MaskChar = '_';
            FpSpread1.ActiveSheet.Cells[0, 8, FpSpread1.ActiveSheet.RowCount - 1, 8].CellType = mct;
            FpSpread1.ActiveSheet.Columns[8].Width = 100;
            FpSpread1.ActiveSheet.Cells[0, 8, FpSpread1.ActiveSheet.RowCount - 1, 8].Font = new System.Drawing.Font("宋体", 8, FontStyle.Regular);


            //Last Shipped           
            FpSpread1.ActiveSheet.Columns[9].VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center;
            FpSpread1.ActiveSheet.Columns[9].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
            DateTimeCellType dt = new DateTimeCellType();
            dt.DateTimeFormat = DateTimeFormat.ShortDate;
            FpSpread1.ActiveSheet.Cells[0, 9, FpSpread1.ActiveSheet.RowCount - 1, 9].CellType = dt;
            FpSpread1.ActiveSheet.Columns[9].Width = 75;
            FpSpread1.ActiveSheet.Cells[0, 9, FpSpread1.ActiveSheet.RowCount - 1, 9].Font = new System.Drawing.Font("宋体", 8, FontStyle.Regular);



            // GetData returns the table indexed as [field, row], and only rows 0 to 15 hold
            // values.
            string[,] test = new string[6, 17];
            test = (string[,])GetData();

            // Copies the 16 sample rows into rows 0 to 15. Fields map to columns as follows: name
            // to 1, price to 4, count to 3, contact to 6, phone to 8 and date to 9. Rows 16 to 18
            // keep their cell types but stay empty.
            for (int i = 0; i <= 15; i++)
            {

                FpSpread1.ActiveSheet.Cells[i, 1].Value = test[0, i];
                FpSpread1.ActiveSheet.Cells[i, 4].Value = test[1, i];
                FpSpread1.ActiveSheet.Cells[i, 3].Value = test[5, i];
                FpSpread1.ActiveSheet.Cells[i, 6].Value = test[3, i];
                FpSpread1.ActiveSheet.Cells[i, 8].Value = test[2, i];
                // The date goes in through Text rather than Value, so the string is handed to the
                // date cell type as text to interpret.
                FpSpread1.ActiveSheet.Cells[i, 9].Text = test[4, i];
            }
            for (int i = 0; i <= FpSpread1.ActiveSheet.RowCount - 1; i++)
            {
                FpSpread1.ActiveSheet.Cells[i, 2].Value = true;
            }

            // The index of the last row. With 20 rows it is 19, and this row becomes the summary
            // row.
            int bot = FpSpread1.ActiveSheet.RowCount - 1;

            FpSpread1.ActiveSheet.Rows[bot].BackColor = Color.Yellow;

            // Runs after all column types and values are set, so that the summary row's flag,
            // checkbox and other column types are replaced with plain cells and its text is
            // cleared. Doing this earlier would let the column setup override it.
            for (int i = 0; i <= FpSpread1.ActiveSheet.Columns.Count - 1; i++)
            {
                FpSpread1.ActiveSheet.Cells[bot, i].CellType = new GeneralCellType();
                FpSpread1.ActiveSheet.Cells[bot, i].Text = "";
            }

            FpSpread1.ActiveSheet.Cells[bot, 1].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right;
            FpSpread1.ActiveSheet.Cells[bot, 1].Text = "Inventory Summary:";
            // The formula uses A1 notation, which counts from 1. With bot = 19 it reads
            // SUM(D1:D19), which covers sheet rows 0 to 18 of column 3 (the whole-number column)
            // and stops just above the summary cell itself.
            FpSpread1.ActiveSheet.Cells[bot, 3].Formula = "SUM(D1:D" + bot + ")";


            FpSpread1.AllowUserFormulas = true;
            
        }

        /// <summary>
        /// Fills a fixed table of six fields (name, price, phone, contact, date and count) for 16
        /// rows, indexed [field, row], with every value stored as a string.
        /// </summary>
        public Array GetData()
                {
                    string[,] test = new string[6, 17];

                    // Declared as object, so each concatenation below produces a string with the
                    // three digits in front.
                    object s1 = "555";
                    //name
                    test[0, 0] = "Chai";
                    test[0, 1] = "Chang";
                    test[0, 2] = "Aniseed Syrup";
                    test[0, 3] = "Chef Antons Cajun Seasoning";
                    test[0, 4] = "Chef Anton Gumbo Mix";
                    test[0, 5] = "Grandma's Boysenberry Spread";
                    test[0, 6] = "Uncle Bob's Organic Dried Pears";
                    test[0, 7] = "Northwoods Cranberry Sauce";
                    test[0, 8] = "Mishi Kobe Niku";
                    test[0, 9] = "Ikura";
                    test[0, 10] = "Queso Cabrales";
                    test[0, 11] = "Queso Manchego La Pastora";
                    test[0, 12] = "Konbu";
                    test[0, 13] = "Tofu";
                    test[0, 14] = "Genen Shouyu";
                    test[0, 15] = "Pavlova";
                    //number
                    test[1, 0] = "13";
                    test[1, 1] = "2.6";
                    test[1, 2] = "100";
                    test[1, 3] = "19.50";
                    test[1, 4] = "8.75";
                    test[1, 5] = "1.25";
                    test[1, 6] = "36.35";
                    test[1, 7] = "18.00";
                    test[1, 8] = "213";
                    test[1, 9] = "10.35";
                    test[1, 10] = "12.43";
                    test[1, 11] = "91.95";
                    test[1, 12] = "1.25";
                    test[1, 13] = "14";
                    test[1, 14] = "17.25";
                    test[1, 15] = "3";
                    //phone
                    test[2, 0] = s1 + "4024033";
                    test[2, 1] = s1 + "4892635";
                    test[2, 2] = s1 + "1084765";
                    test[2, 3] = s1 + "9237645";
                    test[2, 4] = s1 + "2923478";
                    test[2, 5] = s1 + "2905784";
                    test[2, 6] = s1 + "6943734";
                    test[2, 7] = s1 + "8276364";
                    test[2, 8] = s1 + "7188334";
                    test[2, 9] = s1 + "1894633";
                    test[2, 10] = s1 + "5189274";
                    test[2, 11] = s1 + "9476123";
                    test[2, 12] = s1 + "1085763";
                    test[2, 13] = s1 + "4827192";
                    test[2, 14] = s1 + "2947462";
                    test[2, 15] = s1 + "9272105";
                    //contact
                    test[3, 0] = "Charlotte Cooper";
                    test[3, 1] = "Shelley Burke";
                    test[3, 2] = "Regina Murphy ";
                    test[3, 3] = "Yoshi Nagase";
                    test[3, 4] = "Eliane Noz";
                    test[3, 5] = "Mayumi Ohno";
                    test[3, 6] = "Ian Devling";
                    test[3, 7] = "Peter Wilson";
                    test[3, 8] = "Lars Peterson";
                    test[3, 9] = "Carlos Diaz";
                    test[3, 10] = "Petra Winkler";
                    test[3, 11] = "Martin Bein";
                    test[3, 12] = "Sven Petersen";
                    test[3, 13] = "Elio Rossi";
                    test[3, 14] = "Beate Vileid";
                    test[3, 15] = "Cheryl Saylor";
                    //Date
                    test[4, 0] = "7/3/2004";
                    test[4, 1] = "8/30/2004";
                    test[4, 2] = "7/14/2004";
                    test[4, 3] = "7/6/2004";
                    test[4, 4] = "8/1/2004";
                    test[4, 5] = "8/23/2004";
                    test[4, 6] = "8/06/2004";
                    test[4, 7] = "8/12/2004";
                    test[4, 8] = "7/27/2004";
                    test[4, 9] = "7/01/2004";
                    test[4, 10] = "8/9/2004";
                    test[4, 11] = "8/7/2004";
                    test[4, 12] = "7/13/2004";
                    test[4, 13] = "7/26/2004";
                    test[4, 14] = "8/10/2004";
                    test[4, 15] = "8/12/2004";
                    //Num
                    test[5, 0] = "10";
                    test[5, 1] = "125";
                    test[5, 2] = "18";
                    test[5, 3] = "937";
                    test[5, 4] = "892";
                    test[5, 5] = "3";
                    test[5, 6] = "11";
                    test[5, 7] = "83";
                    test[5, 8] = "39";
                    test[5, 9] = "92";
                    test[5, 10] = "27";
                    test[5, 11] = "34";
                    test[5, 12] = "18";
                    test[5, 13] = "8";
                    test[5, 14] = "189";
                    test[5, 15] = "112";
                    return test;
                }
        /// <summary>
        /// Convert.ToInt16 fits here because the designer caps each spinner at 9999, well inside
        /// the Int16 range, and NumericUpDown's default minimum of 0 keeps the value non-negative.
        /// Each of the four handlers changes only one side of the active cell's padding.
        /// </summary>
        private void nrTop_ValueChanged(object sender, EventArgs e)
                {
                    FpSpread1.ActiveSheet.ActiveCell.CellPadding.Top = Convert.ToInt16(nrTop.Value);
                }

                private void nrLeft_ValueChanged(object sender, EventArgs e)
                {
                    FpSpread1.ActiveSheet.ActiveCell.CellPadding.Left = Convert.ToInt16(nrLeft.Value);
                }

                private void nrRight_ValueChanged(object sender, EventArgs e)
                {
                    FpSpread1.ActiveSheet.ActiveCell.CellPadding.Right = Convert.ToInt16(nrRight.Value);
                }

                private void nrBottom_ValueChanged(object sender, EventArgs e)
                {
                    FpSpread1.ActiveSheet.ActiveCell.CellPadding.Bottom = Convert.ToInt16(nrBottom.Value);
                }

                /// <summary>
                /// Runs after a click has moved the active cell and pulls that cell's padding into
                /// the spinners. Setting each Value raises that spinner's ValueChanged, which
                /// writes the same number back to the cell, so the padding is left unchanged.
                /// </summary>
                private void FpSpread1_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
                {
                    if (FpSpread1.ActiveSheet.ActiveCell != null)
                    {
                        nrTop.Value = FpSpread1.ActiveSheet.ActiveCell.CellPadding.Top;
            nrLeft.Value = FpSpread1.ActiveSheet.ActiveCell.CellPadding.Left;
                        nrRight.Value = FpSpread1.ActiveSheet.ActiveCell.CellPadding.Right;
                        nrBottom.Value = FpSpread1.ActiveSheet.ActiveCell.CellPadding.Bottom;
                    }
                }

        #endregion

        #region Windows

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // Managed components are released only when called with disposing true; the base class
            // is called in both cases.
            if( disposing )
            {
                if(components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }

        /// <summary>
        /// Creates every control and sets its layout. Initialisation and layout are suspended with
        /// BeginInit and SuspendLayout and resumed in matching pairs at the end. The method also
        /// wires the spreadsheet's MouseUp, the spinners' ValueChanged and the form's Load
        /// handlers, which drive all of the behaviour above.
        /// </summary>
        private void InitializeComponent()
        {
            this.FpSpread1 = new FarPoint.Win.Spread.FpSpread();
            this.SheetView1 = new FarPoint.Win.Spread.SheetView();
            this.panel1 = new System.Windows.Forms.Panel();
            this.Label1 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.label5 = new System.Windows.Forms.Label();
            this.nrBottom = new System.Windows.Forms.NumericUpDown();
            this.nrRight = new System.Windows.Forms.NumericUpDown();
            this.nrLeft = new System.Windows.Forms.NumericUpDown();
            this.nrTop = new System.Windows.Forms.NumericUpDown();
            this.label7 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.SheetView1)).BeginInit();
            this.panel1.SuspendLayout();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nrBottom)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nrRight)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nrLeft)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nrTop)).BeginInit();
            this.SuspendLayout();
            // 
            // FpSpread1
            // 
            this.FpSpread1.AccessibleDescription = "";
            this.FpSpread1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.FpSpread1.Location = new System.Drawing.Point(12, 162);
            this.FpSpread1.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.FpSpread1.Name = "FpSpread1";
            this.FpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
            this.SheetView1});
            this.FpSpread1.Size = new System.Drawing.Size(542, 404);
            this.FpSpread1.TabIndex = 27;
            this.FpSpread1.MouseUp += new System.Windows.Forms.MouseEventHandler(this.FpSpread1_MouseUp);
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
            this.panel1.Size = new System.Drawing.Size(786, 158);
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
            this.Label1.Text = "单元格内边距";
            // 
            // Label2
            // 
            this.Label2.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label2.ForeColor = System.Drawing.Color.Black;
            this.Label2.Location = new System.Drawing.Point(59, 57);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(757, 39);
            this.Label2.TabIndex = 24;
            this.Label2.Text = "可以为每个独立的单元格设置内边距。\r\n选择下面任何一个单元格然后设置内边距然后看其表现效果。";
            // 
            // groupBox1
            // 
            this.groupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox1.Controls.Add(this.label5);
            this.groupBox1.Controls.Add(this.nrBottom);
            this.groupBox1.Controls.Add(this.nrRight);
            this.groupBox1.Controls.Add(this.nrLeft);
            this.groupBox1.Controls.Add(this.nrTop);
            this.groupBox1.Controls.Add(this.label7);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.ForeColor = System.Drawing.Color.Black;
            this.groupBox1.Location = new System.Drawing.Point(569, 164);
            this.groupBox1.Margin = new System.Windows.Forms.Padding(4);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Padding = new System.Windows.Forms.Padding(4);
            this.groupBox1.Size = new System.Drawing.Size(204, 188);
            this.groupBox1.TabIndex = 29;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "为活动单元格设置内边距";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.ForeColor = System.Drawing.Color.Black;
            this.label5.Location = new System.Drawing.Point(11, 146);
            this.label5.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(56, 17);
            this.label5.TabIndex = 10;
            this.label5.Text = "下边距:";
            // 
            // nrBottom
            // 
            this.nrBottom.ForeColor = System.Drawing.Color.Black;
            this.nrBottom.Location = new System.Drawing.Point(76, 144);
            this.nrBottom.Margin = new System.Windows.Forms.Padding(4);
            this.nrBottom.Maximum = new decimal(new int[] {
            9999,
            0,
            0,
            0});
            this.nrBottom.Name = "nrBottom";
            this.nrBottom.Size = new System.Drawing.Size(72, 22);
            this.nrBottom.TabIndex = 9;
            this.nrBottom.ValueChanged += new System.EventHandler(this.nrBottom_ValueChanged);
            // 
            // nrRight
            // 
            this.nrRight.ForeColor = System.Drawing.Color.Black;
            this.nrRight.Location = new System.Drawing.Point(76, 107);
            this.nrRight.Margin = new System.Windows.Forms.Padding(4);
            this.nrRight.Maximum = new decimal(new int[] {
            9999,
            0,
            0,
            0});
            this.nrRight.Name = "nrRight";
            this.nrRight.Size = new System.Drawing.Size(72, 22);
            this.nrRight.TabIndex = 8;
            this.nrRight.ValueChanged += new System.EventHandler(this.nrRight_ValueChanged);
            // 
            // nrLeft
            // 
            this.nrLeft.ForeColor = System.Drawing.Color.Black;
            this.nrLeft.Location = new System.Drawing.Point(76, 69);
            this.nrLeft.Margin = new System.Windows.Forms.Padding(4);
            this.nrLeft.Maximum = new decimal(new int[] {
            9999,
            0,
            0,
            0});
            this.nrLeft.Name = "nrLeft";
            this.nrLeft.Size = new System.Drawing.Size(72, 22);
            this.nrLeft.TabIndex = 7;
            this.nrLeft.ValueChanged += new System.EventHandler(this.nrLeft_ValueChanged);
            // 
            // nrTop
            // 
            this.nrTop.ForeColor = System.Drawing.Color.Black;
            this.nrTop.Location = new System.Drawing.Point(76, 30);
            this.nrTop.Margin = new System.Windows.Forms.Padding(4);
            this.nrTop.Maximum = new decimal(new int[] {
            9999,
            0,
            0,
            0});
            this.nrTop.Name = "nrTop";
            this.nrTop.Size = new System.Drawing.Size(72, 22);
            this.nrTop.TabIndex = 6;
            this.nrTop.ValueChanged += new System.EventHandler(this.nrTop_ValueChanged);
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.ForeColor = System.Drawing.Color.Black;
            this.label7.Location = new System.Drawing.Point(11, 110);
            this.label7.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(45, 17);
            this.label7.TabIndex = 5;
            this.label7.Text = "右边距:";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.ForeColor = System.Drawing.Color.Black;
            this.label6.Location = new System.Drawing.Point(11, 70);
            this.label6.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(36, 17);
            this.label6.TabIndex = 4;
            this.label6.Text = "左边距:";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.ForeColor = System.Drawing.Color.Black;
            this.label4.Location = new System.Drawing.Point(9, 32);
            this.label4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(37, 17);
            this.label4.TabIndex = 2;
            this.label4.Text = "上边距:";
            // 
            // cellPadding
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(786, 599);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.FpSpread1);
            this.Margin = new System.Windows.Forms.Padding(3, 2, 3, 2);
            this.Name = "cellPadding";
            this.Text = "";
            this.Load += new System.EventHandler(this.cellPadding_Load);
            ((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.SheetView1)).EndInit();
            this.panel1.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nrBottom)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nrRight)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nrLeft)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nrTop)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion

    }
}
