/*
 * Drives the main window and its order window as a user would, under xUnit, and checks what lands
 * in the database and in the grids. Private fields, protected mouse handlers and ProcessCmdKey are
 * reached by reflection, so these tests fail if those names change. Answering runs an action while
 * a 50 ms timer closes each modal window it opens, and returns their captions so a test can check
 * which messages appeared. Query reads saved rows back through Sqlite from nwind.db, in the folder
 * the registry key names. Tests run one at a time, and each one shows and then disposes a fresh
 * main window.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.CellType;
using Microsoft.Win32;
using Mono.Data.Sqlite;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace FarPoint.Demo.Tests
{
    /// <summary>
    /// The order window as the main window opens it, over Common/nwind.sql: entering an order,
    /// picking its products, editing one, and its invoice.
    /// </summary>
    public class MainFormTests : IDisposable
    {
        /// <summary>
        /// xUnit creates a new instance for each test, so every test starts from a freshly loaded
        /// order list.
        /// </summary>
        private readonly MainForm main = new MainForm();

        public MainFormTests()
        {
            main.Show();
            // Lets the shown window handle its pending messages before a test clicks into it.
            Application.DoEvents();
        }

        public void Dispose() => main.Dispose();

        /// <summary>
        /// Reads a non-public instance field by name; a wrong name makes GetField return null, and
        /// the call then throws.
        /// </summary>
        private static T Field<T>(object owner, string name) =>
            (T)owner.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(owner);

        /// <summary>
        /// Calls a non-public instance method that takes one argument, so mouse and key events go
        /// straight to a control without real input.
        /// </summary>
        private static void Raise(object target, string method, EventArgs e) =>
            target.GetType().GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(target, new object[] { e });

        private static MouseEventArgs At(FpSpread spread, int row, int column, int clicks = 1)
        {
            // Aims at the centre of the cell's rectangle in viewport 0, 0; clicks is 2 for a
            // double click.
            var cell = spread.GetCellRectangle(0, 0, row, column);
            return new MouseEventArgs(MouseButtons.Left, clicks, cell.X + cell.Width / 2, cell.Y + cell.Height / 2, 0);
        }

        private static void ClickCell(FpSpread spread, int row, int column)
        {
            // A press and a release at the same point, which the grid takes as a click on that
            // cell.
            Raise(spread, "OnMouseDown", At(spread, row, column));
            Raise(spread, "OnMouseUp", At(spread, row, column));
        }

        /// <summary>Runs an action, closing each modal window it opens (a message box, a dialog), each first handed to seen; returns their texts.</summary>
        private static List<string> Answering(Action action, Action<Form> seen = null)
        {
            var captions = new List<string>();
            using (var timer = new Timer { Interval = 50 })
            {
                timer.Tick += (s, e) =>
                {
                    // The open forms are copied to a list first, because closing a form removes it
                    // from Application.OpenForms while the loop is still running.
                    foreach (var open in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList())
                    {
                        captions.Add(open.Text);
                        // seen runs before Close, while the form and its contents can still be
                        // read.
                        seen?.Invoke(open);
                        open.Close();
                    }
                };
                timer.Start();
                // When the action shows a modal window, the call blocks here; that window's own
                // message loop runs the timer's Tick, which closes the window and lets the action
                // return.
                action();
                // Gives pending ticks and messages one more pass before the timer is disposed and
                // stops.
                Application.DoEvents();
            }
            return captions;
        }

        private Orders Open(string button)
        {
            ((ToolStripButton)Field<ToolStrip>(main, "toolStrip1").Items[button]).PerformClick();
            Application.DoEvents();
            // The window just opened is taken to be the last Orders child of the main window.
            return main.MdiChildren.OfType<Orders>().Last();
        }

        /// <summary>Drops down a line's product list and picks a product by its name with a click and a double click.</summary>
        private static List<string> PickProduct(Orders form, int row, string product)
        {
            var lines = Field<FpSpread>(form, "listSpread");
            return Answering(() =>
            {
                ClickCell(lines, row, 0);
                // Clicking column 0 opens the cell's editor, and its SubEditor is the drop-down
                // product list, which is itself a grid.
                var list = (FpSpread)lines.Controls.OfType<GeneralEditor>().Single().SubEditor;
                // Single throws unless exactly one list row has that name in column 1.
                int item = Enumerable.Range(0, list.ActiveSheet.RowCount).Single(r => list.ActiveSheet.Cells[r, 1].Text == product);
                // The click highlights the row and the double click picks it; both run inside
                // Answering, so any refusal message is closed and its caption returned.
                ClickCell(list, item, 1);
                Raise(list, "OnMouseDoubleClick", At(list, item, 1, 2));
            });
        }

        private static DataTable Query(string sql)
        {
            // Reads the same registry key as the program but has no fallback: if the key is
            // absent, OpenSubKey returns null and this line throws.
            string folder = (string)Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\\Common").GetValue("v52005");
            using (var cn = new SqliteConnection("Data Source=" + folder + "nwind.db"))
            {
                cn.Open();
                var table = new DataTable();
                using (var reader = new SqliteCommand(sql, cn).ExecuteReader()) table.Load(reader);
                return table;
            }
        }

        [Fact]
        public void ANewOrderIsSavedWithItsDetailsAndListed()
        {
            var form = Open("btnNew");
            // The test expects bill-to index 1, salesperson index 2 and the radioUnited option to
            // be saved as customer BOLTS, employee 3 and shipper 2.
            Field<ComboBox>(form, "billCombo").SelectedIndex = 1;
            Field<ComboBox>(form, "salesCombo").SelectedIndex = 2;
            Field<RadioButton>(form, "radioUnited").Checked = true;
            PickProduct(form, 0, "Barley Tea");
            PickProduct(form, 1, "Fig Jam");
            // OK must show exactly one modal window, with that caption.
            Assert.Equal(new[] { "新订单" }, Answering(() => Field<Button>(form, "btnOK").PerformClick()));

            var order = Query("SELECT OrderID, CustomerID, EmployeeID, ShipVia, ShipName, ShippedDate FROM Orders ORDER BY OrderID DESC LIMIT 1").Rows[0];
            Assert.Equal("BOLTS", order["CustomerID"]);
            Assert.Equal(3, Convert.ToInt32(order["EmployeeID"]));
            Assert.Equal(2, Convert.ToInt32(order["ShipVia"]));
            // A new order isn't shipped yet.
            Assert.Equal(DBNull.Value, order["ShippedDate"]);
            var details = Query("SELECT ProductID, UnitPrice, Quantity, Discount FROM [Order Details] WHERE OrderID = " + order["OrderID"] + " ORDER BY ProductID");
            // Each detail row is flattened as ProductID, UnitPrice, Quantity, Discount, in
            // ProductID order: product 2 at 19 and product 6 at 25, each with quantity 1 and no
            // discount.
            Assert.Equal(new[] { 2.0, 19, 1, 0, 6, 25, 1, 0 }, details.Rows.Cast<DataRow>().SelectMany(r => r.ItemArray.Select(Convert.ToDouble)));

            var listed = main.Controls.OfType<FpSpread>().Single().ActiveSheet;
            // The new order must be the grid's last row, with its ID in column 0 and its customer
            // in column 1.
            int last = listed.RowCount - 1;
            Assert.Equal(Convert.ToInt32(order["OrderID"]), Convert.ToInt32(listed.GetValue(last, 0)));
            Assert.Equal("BOLTS", listed.GetValue(last, 1));
        }

        [Fact]
        public void ALineTheDatabaseRefusesIsReportedAndOKAgainSavesTheOrderOnce()
        {
            // Orders are counted first, so the end of the test can show that two presses of OK
            // added one order.
            int orders = Query("SELECT OrderID FROM Orders").Rows.Count;
            var form = Open("btnNew");
            Field<ComboBox>(form, "billCombo").SelectedIndex = 1;
            Field<ComboBox>(form, "salesCombo").SelectedIndex = 2;
            PickProduct(form, 0, "Barley Tea");
            // The same product again empties line 2, which then has no product to store.
            PickProduct(form, 1, "Barley Tea");
            // The empty line makes the first OK show one message, with this caption.
            Assert.Equal(new[] { "保存失败" }, Answering(() => Field<Button>(form, "btnOK").PerformClick()));

            PickProduct(form, 1, "Fig Jam");
            Assert.Equal(new[] { "保存修改" }, Answering(() => Field<Button>(form, "btnOK").PerformClick()));
            // Two presses of OK, one new order, and it holds products 2 and 6.
            Assert.Equal(orders + 1, Query("SELECT OrderID FROM Orders").Rows.Count);
            Assert.Equal(new[] { 2L, 6L }, Query("SELECT ProductID FROM [Order Details] WHERE OrderID = (SELECT MAX(OrderID) FROM Orders) ORDER BY ProductID").Rows.Cast<DataRow>().Select(r => Convert.ToInt64(r[0])));
        }

        [Fact]
        public void AProductFillsItsLineAndTheSubtotalAndTheSameProductTwiceIsRefusedAndTheNextLineTakesAnother()
        {
            var form = Open("btnNew");
            var sheet = Field<FpSpread>(form, "listSpread").ActiveSheet;
            PickProduct(form, 0, "Honey Cake");
            // Honey Cake fills in price 40, quantity 1, discount 0 and extended price 40; the
            // subtotal box shows 40 in the current culture's currency format.
            Assert.Equal(40.0, Convert.ToDouble(sheet.GetValue(0, 1)));
            Assert.Equal(1, Convert.ToInt32(sheet.GetValue(0, 2)));
            Assert.Equal(0, Convert.ToInt32(sheet.GetValue(0, 3)));
            Assert.Equal(40.0, Convert.ToDouble(sheet.GetValue(0, 4)));
            Assert.Equal(40m.ToString("C"), Field<TextBox>(form, "txtSub").Text);

            Assert.Equal(new[] { "选择重复" }, PickProduct(form, 1, "Honey Cake"));
            Assert.Equal("", sheet.Cells[1, 0].Text);
            Assert.Equal("", sheet.Cells[1, 1].Text);

            Assert.Empty(PickProduct(form, 2, "Fig Jam"));
            Assert.Equal(25.0, Convert.ToDouble(sheet.GetValue(2, 1)));
        }

        [Fact]
        public void AProductIsPickedFromTheListWithTheArrowsAndEnterAndAnEmptyLinesListPicksNothing()
        {
            var lines = Field<FpSpread>(Open("btnNew"), "listSpread");
            ClickCell(lines, 0, 0);
            var list = (FpSpread)lines.Controls.OfType<GeneralEditor>().Single().SubEditor;
            var key = typeof(FpSpread).GetMethod("ProcessCmdKey", BindingFlags.NonPublic | BindingFlags.Instance);
            key.Invoke(list, new object[] { new Message(), Keys.Down });
            key.Invoke(list, new object[] { new Message(), Keys.Down });
            Assert.Null(lines.ActiveSheet.GetValue(0, 0));
            string highlighted = list.ActiveSheet.Cells[list.ActiveSheet.ActiveRowIndex, 1].Text;
            // Enter picks the highlighted product and closes the editor.
            Answering(() => key.Invoke(list, new object[] { new Message(), Keys.Enter }));
            Assert.Equal(highlighted, lines.ActiveSheet.Cells[0, 0].Text);
            Assert.Empty(lines.Controls.OfType<GeneralEditor>());

            // The next line's list highlights no row, so Enter closes it with nothing picked.
            ClickCell(lines, 1, 0);
            list = (FpSpread)lines.Controls.OfType<GeneralEditor>().Single().SubEditor;
            Assert.Empty(Answering(() => key.Invoke(list, new object[] { new Message(), Keys.Enter })));
            Assert.Null(lines.ActiveSheet.GetValue(1, 0));
            Assert.Empty(lines.Controls.OfType<GeneralEditor>());
        }

        [Fact]
        public void AnEditedQuantityIsSavedAndCancelAsksFirst()
        {
            // The quantity typed is one other than the order's first line has now; its customer stays.
            const string quantity = "SELECT Quantity FROM [Order Details] WHERE OrderID = 10250 ORDER BY ProductID";
            // Picks a quantity different from the stored one, 8 if it is 7 and 7 otherwise, so the
            // save has to change the row.
            int typed = Convert.ToInt32(Query(quantity).Rows[0][0]) == 7 ? 8 : 7;
            object customer = Query("SELECT CustomerID FROM Orders WHERE OrderID = 10250").Rows[0][0];
            var listed = main.Controls.OfType<FpSpread>().Single();
            // Row 2 of the list, ordered by OrderID, is expected to be order 10250.
            ClickCell(listed, 2, 1);
            var form = Open("btnEdit");
            var lines = Field<FpSpread>(form, "listSpread");
            ClickCell(lines, 0, 2);
            // The key press starts editing with the first digit; the text is then set in full, and
            // Enter commits it.
            Raise(lines, "OnKeyPress", new KeyPressEventArgs(typed.ToString()[0]));
            lines.EditingControl.Text = typed.ToString();
            typeof(FpSpread).GetMethod("ProcessCmdKey", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(lines, new object[] { new Message(), Keys.Enter });
            // Cancel after an edit shows one question; closing it without a choice leaves the
            // window open for the OK below.
            Assert.Equal(new[] { "确定" }, Answering(() => Field<Button>(form, "btnCancel").PerformClick()));

            Assert.Equal(new[] { "保存修改" }, Answering(() => Field<Button>(form, "btnOK").PerformClick()));
            Assert.Equal(typed, Convert.ToInt32(Query(quantity).Rows[0][0]));
            // Saving the edit must leave the order's customer unchanged.
            Assert.Equal(customer, Query("SELECT CustomerID FROM Orders WHERE OrderID = 10250").Rows[0][0]);
        }

        [Fact]
        public void TheInvoiceShowsTheOrdersAddressesAndLines()
        {
            ClickCell(main.Controls.OfType<FpSpread>().Single(), 0, 1);
            var form = Open("btnEdit");
            // Order 10248 is Alpha Trading's, the first customer the bill-to list holds.
            Assert.Equal("Alpha Trading", Field<ComboBox>(form, "billCombo").Text);
            Invoice invoice = null;
            // Keeps the first Invoice among the modal windows closed; any later one is ignored.
            Answering(() => Field<Button>(form, "btnPrint").PerformClick(), open => invoice = invoice ?? open as Invoice);

            var sheet = Field<FpSpread>(invoice, "invoiceSpread").ActiveSheet;
            // These cells follow Invoice's layout: the bill-to block from row 2 in column 0, the
            // ship-to block in column 3, the order ID at row 7 column 1, and line items from row
            // 12.
            Assert.Equal("Alpha Trading", sheet.Cells[2, 0].Text);
            Assert.Equal("1 First St", sheet.Cells[3, 0].Text);
            Assert.Equal("Berlin", sheet.Cells[4, 3].Text);
            Assert.Equal("10248", sheet.Cells[7, 1].Text);
            Assert.Equal("Apple Juice", sheet.Cells[12, 1].Text);
            Assert.Equal("Barley Tea", sheet.Cells[13, 1].Text);
        }
    }
}
