/*
 * Builds a printable invoice for one order in a read-only grid of six columns. The caller fills it
 * through the public Add methods: the two addresses, the order's details and freight, then one
 * call per line item. Each call that changes an amount rewrites the subtotal, freight and total
 * rows, so these calls can come in any order. Rows 0 and 1 hold the title and address captions,
 * rows 2 to 5 the addresses, rows 7 to 9 the order details and row 11 the line headings; line
 * items start at row 12. The print button hands the finished sheet to the grid's print dialog.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread.CellType;

namespace FarPoint.Demo
{
    /// <summary>
    /// The invoice of one order, laid out in a grid: bill-to and ship-to addresses side by side, the
    /// order's details, then one row per line item with the subtotal, freight and total under them.
    /// Print sends it to the printer through the print dialog.
    /// </summary>
    public class Invoice : System.Windows.Forms.Form
    {
        /// <summary>
        /// The first line-item row; each line added takes the next one.
        /// </summary>
        private const int FirstLine = 12;
        /// <summary>
        /// Row the next line item goes into; it grows by one per line, and the totals block always
        /// sits just below it.
        /// </summary>
        private int nextLine = FirstLine;
        /// <summary>
        /// Freight as given to AddOrderInfo; it is zero until then, so totals shown before that
        /// call include no freight.
        /// </summary>
        private decimal freight;
        /// <summary>
        /// Sum of the extended prices of the lines added so far.
        /// </summary>
        private double subtotal;
        private FarPoint.Win.Spread.FpSpread invoiceSpread;
        private FarPoint.Win.Spread.SheetView invoiceSpread_Sheet1;
        private System.Windows.Forms.Button btnPrint;

        public Invoice()
        {
            this.InitializeComponent();
            FarPoint.Win.Spread.SheetView sheet = this.invoiceSpread.ActiveSheet;
            // Room for the headings, an empty line-item area and the three total rows: 12 + 4 = 16
            // rows before any line is added.
            sheet.RowCount = FirstLine + 4;
            sheet.ColumnCount = 6;
            sheet.ColumnHeader.Visible = false;
            sheet.RowHeader.Visible = false;
            sheet.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly;
            sheet.Columns[0].Width = 60;
            sheet.Columns[1].Width = 200;
            sheet.Columns[2].Width = 70;
            sheet.Columns[3].Width = 90;
            sheet.Columns[4].Width = 70;
            sheet.Columns[5].Width = 100;
            sheet.Cells[0, 0].Value = "Invoice";
            sheet.Cells[0, 0].Font = new Font(this.Font, FontStyle.Bold);
            sheet.Cells[1, 0].Value = "Bill To:";
            sheet.Cells[1, 3].Value = "Ship To:";
            string[] headings = { "ID", "Product", "Quantity", "Unit Price", "Discount", "Extended Price" };
            for (int i = 0; i < headings.Length; i++)
            {
                // The headings sit in row 11, just above the first line item.
                sheet.Cells[FirstLine - 1, i].Value = headings[i];
                sheet.Cells[FirstLine - 1, i].BackColor = Color.FromArgb(234, 236, 245);
            }
        }

        /// <summary>
        /// One currency cell type, shared by every price and total cell.
        /// </summary>
        private readonly CurrencyCellType money = new CurrencyCellType();

        /// <summary>
        /// An address block from row 2 down, in column 0 (bill-to) or column 3 (ship-to).
        /// </summary>
        private void AddAddress(int column, string name, string address, string city, string country)
        {
            string[] lines = { name, address, city, country };
            for (int i = 0; i < lines.Length; i++)
            {
                // Rows 2 to 5 take name, address, city and country, in that order.
                this.invoiceSpread.ActiveSheet.Cells[2 + i, column].Value = lines[i];
            }
            this.Fit(column);
        }

        /// <summary>
        /// Widens a column to the widest text written into it.
        /// </summary>
        private void Fit(int column)
        {
            FarPoint.Win.Spread.SheetView sheet = this.invoiceSpread.ActiveSheet;
            // Takes the larger of the current width and the preferred width, so a column only
            // widens; a shorter text never undoes a width set earlier.
            sheet.Columns[column].Width = Math.Max(sheet.Columns[column].Width, sheet.GetPreferredColumnWidth(column));
        }

        public void AddBillInfo(string name, string address, string city, string country)
        {
            this.AddAddress(0, name, address, city, country);
        }

        public void AddShipInfo(string name, string address, string city, string country)
        {
            this.AddAddress(3, name, address, city, country);
        }

        public void AddOrderInfo(int orderID, string customerID, string salesperson, DateTime orderDate, DateTime requiredDate, DateTime shippedDate, string shipVia, decimal freight)
        {
            FarPoint.Win.Spread.SheetView sheet = this.invoiceSpread.ActiveSheet;
            string[] labels = { "Order ID", "Customer ID", "Salesperson", "Order Date", "Required Date", "Shipped Date", "Ship Via" };
            object[] values = { orderID, customerID, salesperson, orderDate.ToShortDateString(), requiredDate.ToShortDateString(), shippedDate.ToShortDateString(), shipVia };
            for (int i = 0; i < labels.Length; i++)
            {
                // Seven label and value pairs, three per row from row 7: i / 3 picks the row and
                // (i % 3) * 2 the label column. For example, i = 4 (Required Date) goes to row 8
                // with its label in column 2 and its value in column 3; i = 6 (Ship Via) goes to
                // row 9, columns 0 and 1.
                sheet.Cells[7 + i / 3, (i % 3) * 2].Value = labels[i];
                sheet.Cells[7 + i / 3, (i % 3) * 2 + 1].Value = values[i];
            }
            // All six columns are refitted because these labels and values spread across every
            // column.
            for (int column = 0; column < sheet.ColumnCount; column++)
            {
                this.Fit(column);
            }
            this.freight = freight;
            this.Text = "Invoice " + orderID;
            // Rewrites the totals so the new freight shows even when lines were added earlier.
            this.AddTotals();
        }

        public void AddOrderDetailsInfo(int productID, string productName, double quantity, double unitPrice, string discount, double extendedPrice)
        {
            FarPoint.Win.Spread.SheetView sheet = this.invoiceSpread.ActiveSheet;
            // Inserting a row at nextLine pushes the totals block down by one, so the rewrite in
            // AddTotals lands on the cells it moved to. For the first line, row 12 is inserted and
            // any totals already at rows 13 to 15 move to rows 14 to 16.
            sheet.AddRows(this.nextLine, 1);
            sheet.Cells[this.nextLine, 0].Value = productID;
            sheet.Cells[this.nextLine, 1].Value = productName;
            sheet.Cells[this.nextLine, 2].Value = quantity;
            sheet.Cells[this.nextLine, 3].Value = unitPrice;
            sheet.Cells[this.nextLine, 3].CellType = this.money;
            sheet.Cells[this.nextLine, 4].Value = discount;
            sheet.Cells[this.nextLine, 5].Value = extendedPrice;
            sheet.Cells[this.nextLine, 5].CellType = this.money;
            this.nextLine++;
            // The extended price is summed as the caller gives it; it is not recomputed from
            // quantity, price and discount.
            this.subtotal += extendedPrice;
            this.AddTotals();
        }

        /// <summary>
        /// The subtotal, freight and total rows under the last line item.
        /// </summary>
        private void AddTotals()
        {
            FarPoint.Win.Spread.SheetView sheet = this.invoiceSpread.ActiveSheet;
            // Keeps one blank row at nextLine, between the last item and the three total rows at
            // nextLine + 1 to nextLine + 3. With two lines, nextLine is 14 and the totals land in
            // rows 15 to 17 of 18.
            sheet.RowCount = this.nextLine + 4;
            string[] labels = { "Subtotal", "Freight", "Total" };
            // Freight is a decimal and the line prices are doubles, so freight is converted to
            // double for the sums.
            double[] values = { this.subtotal, (double)this.freight, this.subtotal + (double)this.freight };
            for (int i = 0; i < labels.Length; i++)
            {
                sheet.Cells[this.nextLine + 1 + i, 4].Value = labels[i];
                sheet.Cells[this.nextLine + 1 + i, 5].Value = values[i];
                sheet.Cells[this.nextLine + 1 + i, 5].CellType = this.money;
            }
        }

        private void btnPrint_Click(object sender, EventArgs e)
        {
            // A fresh PrintInfo with headers, grid lines and border off, so the printout shows
            // only the cell contents, and the print dialog comes up before printing.
            FarPoint.Win.Spread.PrintInfo printInfo = new FarPoint.Win.Spread.PrintInfo();
            printInfo.ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Hide;
            printInfo.ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Hide;
            printInfo.ShowGrid = false;
            printInfo.ShowBorder = false;
            printInfo.ShowPrintDialog = true;
            this.invoiceSpread.ActiveSheet.PrintInfo = printInfo;
            // Sheet 0 is the only sheet InitializeComponent adds.
            this.invoiceSpread.PrintSheet(0);
        }

        private void InitializeComponent()
        {
            this.invoiceSpread = new FarPoint.Win.Spread.FpSpread();
            this.invoiceSpread_Sheet1 = new FarPoint.Win.Spread.SheetView();
            this.btnPrint = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.invoiceSpread)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.invoiceSpread_Sheet1)).BeginInit();
            this.SuspendLayout();
            // 
            // invoiceSpread
            // 
            this.invoiceSpread.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.invoiceSpread.Location = new System.Drawing.Point(11, 11);
            this.invoiceSpread.Name = "invoiceSpread";
            this.invoiceSpread.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] { this.invoiceSpread_Sheet1 });
            this.invoiceSpread.Size = new System.Drawing.Size(610, 400);
            this.invoiceSpread.TabIndex = 0;
            // 
            // invoiceSpread_Sheet1
            // 
            this.invoiceSpread_Sheet1.Reset();
            this.invoiceSpread_Sheet1.SheetName = "Invoice";
            // 
            // btnPrint
            // 
            this.btnPrint.Location = new System.Drawing.Point(11, 420);
            this.btnPrint.Name = "btnPrint";
            this.btnPrint.Size = new System.Drawing.Size(100, 23);
            this.btnPrint.TabIndex = 1;
            this.btnPrint.Text = "打印";
            this.btnPrint.Click += new System.EventHandler(this.btnPrint_Click);
            // 
            // Invoice
            // 
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(632, 452);
            this.Controls.Add(this.btnPrint);
            this.Controls.Add(this.invoiceSpread);
            this.Name = "Invoice";
            this.Text = "Invoice";
            ((System.ComponentModel.ISupportInitialize)(this.invoiceSpread)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.invoiceSpread_Sheet1)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
