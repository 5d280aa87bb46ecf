/*
 * Runs an order entry window over the sample order tables. It loads customers, employees and
 * products, shows one order's header fields and its detail lines in an editable grid, and writes
 * them back through FpNorthWind when OK is pressed. The constructor fixes the call order:
 * controls, event handlers, data tables, grid binding, then InitForm, which fills the fields for
 * Insert or Edit. A change to a line's extended price is summed into txtSub, whose change runs
 * ReCalculateTotal to fill txtTotal. Any change made while the form is visible sets dirtyState,
 * which decides whether OK saves and whether Cancel asks first.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread.CellType;
namespace FarPoint.Demo
{
    /// <summary>
    /// MDI child form that edits a single order; the order table it is given belongs to the caller
    /// and is updated in place after a successful save.
    /// </summary>
    public class Orders : System.Windows.Forms.Form
    {
        /// <summary>
        /// Lookup tables get primary keys in InitDataTables so that Rows.Find works on them later.
        /// </summary>
        private DataTable dtCustomers;
        private DataTable dtEmployees;
        private DataTable dtProducts;
        /// <summary>
        /// The caller's order table; InitForm reads the order row from it and btnOK_Click loads the
        /// saved row back into it.
        /// </summary>
        private DataTable dtOrders;
        /// <summary>
        /// Detail lines of the order; this is the grid's data source, so grid edits land here and
        /// btnOK_Click saves its rows.
        /// </summary>
        private DataTable dtOrderDetails;
        /// <summary>
        /// Set only by change handlers while the form is visible; OK saves and Cancel asks for
        /// confirmation only when it is true.
        /// </summary>
        private bool dirtyState;
        /// <summary>
        /// Becomes true after the product drop-down is laid out once; the layout removes a column,
        /// so repeating it would remove another.
        /// </summary>
        private bool initialized;
        /// <summary>
        /// Insert or Edit decides how InitForm fills the form and whether OK inserts a new order or
        /// updates the existing one.
        /// </summary>
        private ActionType currentAction;
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.ComboBox billCombo;
        private System.Windows.Forms.TextBox txtBillAddress;
        private System.Windows.Forms.TextBox txtBillCity;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.TextBox txtShipAddress;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.ComboBox salesCombo;
        private System.Windows.Forms.RadioButton radioSpeedy;
        private System.Windows.Forms.RadioButton radioFederal;
        private System.Windows.Forms.RadioButton radioUnited;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.DateTimePicker dateOrder;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.DateTimePicker dateRequired;
        private System.Windows.Forms.Label label8;
        private FarPoint.Win.Spread.FpSpread listSpread;
        private FarPoint.Win.Spread.SheetView listSpread_Sheet1;
        private System.Windows.Forms.Button btnPrint;
        private System.Windows.Forms.ToolStrip toolStrip1;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.TextBox txtTotal;
        private System.Windows.Forms.TextBox txtFreight;
        private System.Windows.Forms.TextBox txtSub;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.TextBox txtShipTo;
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.Button btnOK;
        private System.Windows.Forms.TextBox txtBillRegion;
        private System.Windows.Forms.TextBox txtBillPostalCode;
        private System.Windows.Forms.TextBox txtBillCountry;
        private System.Windows.Forms.TextBox txtShipCity;
        private System.Windows.Forms.TextBox txtShipRegion;
        private System.Windows.Forms.TextBox txtShipPostalCode;
        private System.Windows.Forms.TextBox txtShipCountry;
        private System.Windows.Forms.Label labelOrderID;
        private System.Windows.Forms.DateTimePicker dateShipped;
        /// <summary>
        /// Order key; the constructor sets it from the caller, and for Insert btnOK_Click replaces
        /// it with the ID that FpNorthWind.Orders.Insert returns.
        /// </summary>
        private int orderID = -1;

        /// <summary>
        /// Handlers are attached before InitForm runs, so the values InitForm sets already fire
        /// them; dirtyState stays false because the form is not yet visible.
        /// </summary>
        public Orders(System.Windows.Forms.Form parent, ActionType action, DataTable orders, int key)
        {
            this.MdiParent = parent;
            this.DoubleBuffered = true;
            this.currentAction = action;
            this.orderID = key;
            this.dtOrders = orders;
            this.InitializeComponent();
            this.AddEventHandlers();
            this.InitDataTables();
            this.BindDataToSpread(dtOrderDetails);
            this.InitForm();
        }

        /// <summary>
        /// Loads the lookup tables, keys them for Rows.Find, and loads a starting detail table with
        /// key -1. Edit mode replaces that table with the order's own lines in InitForm.
        /// </summary>
        public void InitDataTables()
        {
            dtCustomers = FpNorthWind.Customers.GetCustomers();
            dtEmployees = FpNorthWind.Employees.GetEmployees();
            dtProducts = FpNorthWind.Products.GetProducts();
            dtCustomers.PrimaryKey = new DataColumn[] { dtCustomers.Columns["CustomerID"] };
            dtEmployees.PrimaryKey = new DataColumn[] { dtEmployees.Columns["EmployeeID"] };
            dtProducts.PrimaryKey = new DataColumn[] { dtProducts.Columns["ProductID"] };
            dtOrderDetails = FpNorthWind.OrderDetails.FindOrderDetailsExc(-1);
            // Runs before the grid is bound, because the product drop-down uses dtProducts as its
            // list.
            ProcessProducts(dtProducts);
        }

        /// <summary>
        /// Binds the grid to a detail table with four bound columns and one computed column.
        /// InitForm calls it again in Edit mode, and the Reset at the start clears the previous
        /// layout and binding.
        /// </summary>
        public void BindDataToSpread(DataTable dt)
        {
            //Bind data to spread
            this.listSpread.ActiveSheet.Reset();
            // AutoGenerateColumns is off, so only the four columns bound below come from the
            // table; column 4 is left for the extended price.
            this.listSpread.ActiveSheet.ColumnCount = 5;
            this.listSpread.ActiveSheet.AutoGenerateColumns = false;
            this.listSpread.ActiveSheet.DataSource = dt;
            this.listSpread.ActiveSheet.BindDataColumn(0, "ProductID");
            this.listSpread.ActiveSheet.BindDataColumn(1, "UnitPrice");
            this.listSpread.ActiveSheet.BindDataColumn(2, "Quantity");
            this.listSpread.ActiveSheet.BindDataColumn(3, "Discount");
            this.listSpread.InterfaceRenderer = null;
            this.listSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded;
            this.listSpread.ActiveSheet.AlternatingRows.Count = 2;
            this.listSpread.ActiveSheet.AlternatingRows.Get(0).BackColor = Color.FromArgb(234, 236, 245);
            this.listSpread.ActiveSheet.AlternatingRows.Get(1).BackColor = Color.White;
            this.listSpread.ActiveSheet.GrayAreaBackColor = this.BackColor = Color.White;
            this.listSpread.ActiveSheet.RowHeaderAutoText = FarPoint.Win.Spread.HeaderAutoText.Blank;
            this.listSpread.ActiveSheet.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank;
            this.listSpread.EditModePermanent = true;
            CurrencyCellType curType = new CurrencyCellType();
            curType.CurrencySymbol = "$";
            curType.DecimalPlaces = 2;
            
            NumberCellType numType = new NumberCellType();
            numType.DecimalPlaces = 0;
            numType.SpinButton = true;

            // Discount is stored as a fraction from 0 to 1, so 0.15 shows as 15 percent.
            PercentCellType disType = new PercentCellType();
            disType.DecimalPlaces = 0;
            disType.MaximumValue = 1;
            disType.MinimumValue = 0;
            disType.SpinButton = true;

            // The product cell shows ProductName in the list but stores ProductID in the bound
            // column.
            MultiColumnComboBoxCellType mcctType = new MultiColumnComboBoxCellType();
            mcctType.ColumnEditName = "ProductName";
            mcctType.DataColumnName = "ProductID";
            mcctType.ListWidth = 556;
            mcctType.MaxDrop = 8;
            mcctType.DataSourceList = dtProducts;

            this.listSpread.ActiveSheet.Columns[0].Label = "Product Name";
            this.listSpread.ActiveSheet.Columns[0].CellType = mcctType;

            this.listSpread.ActiveSheet.Columns[1].Label = "Unit Price";
            this.listSpread.ActiveSheet.Columns[1].CellType = curType;

            this.listSpread.ActiveSheet.Columns[2].Label = "Quantity";
            this.listSpread.ActiveSheet.Columns[2].CellType = numType;

            this.listSpread.ActiveSheet.Columns[3].Label = "Discount";
            this.listSpread.ActiveSheet.Columns[3].CellType = disType;

            this.listSpread.ActiveSheet.Columns[4].Label = "Extended Price";
            // Extended price is price times quantity times one minus discount: 10 × 3 × (1 − 0.1)
            // = 27. Changes in this column drive ActiveSheet_CellChanged to recompute the
            // subtotal.
            this.listSpread.ActiveSheet.Columns[4].Formula = "B1*C1*(1-D1)";
            this.listSpread.ActiveSheet.Columns[4].CellType = curType;
            // Locked because the value is computed by the formula.
            this.listSpread.ActiveSheet.Columns[4].Locked = true;

            this.listSpread.ActiveSheet.Columns[0].Width = 197;
            this.listSpread.ActiveSheet.Columns[1].Width = 87;
            this.listSpread.ActiveSheet.Columns[2].Width = 65;
            this.listSpread.ActiveSheet.Columns[3].Width = 120;
            this.listSpread.ActiveSheet.Columns[4].Width = 150;
            // Lets the user add new lines, which become new rows of the bound detail table.
            this.listSpread.ActiveSheet.DataAllowAddNew = true;
        }

        /// <summary>
        /// Fills the controls for the current action. The shared part binds the customer list and
        /// lists employees as "First, Last", the format FindEmployeeIDByName splits. The Insert and
        /// Edit parts then set the order-specific values.
        /// </summary>
        public void InitForm()
        {
            if (this.currentAction == ActionType.Insert || this.currentAction == ActionType.Edit)
            {
                // Binding can select the first customer, and billCombo_SelectedIndexChanged then
                // copies that customer's address into the bill and ship fields.
                this.billCombo.DataSource = this.dtCustomers;
                this.billCombo.DisplayMember = "CompanyName";
                this.txtSub.Text = 0.0M.ToString("C");
                for (int i = 0; i < this.dtEmployees.Rows.Count; i++)
                {
                    this.salesCombo.Items.Add(this.dtEmployees.Rows[i]["FirstName"].ToString() + ", " + this.dtEmployees.Rows[i]["LastName"].ToString());
                }
                this.txtFreight.Text = 0.0M.ToString("C");               
            }
            
            if (this.currentAction == ActionType.Insert)
            {
                this.salesCombo.SelectedIndex = 0;
                this.btnPrint.Visible = false;
                // The leading asterisk marks an ID that is not yet stored; the real ID comes back
                // from FpNorthWind.Orders.Insert on OK.
                this.labelOrderID.Text = "* " + FpNorthWind.Orders.GetNextOrderID().ToString();
                // MinDate stands for "not shipped"; btnOK_Click saves it as DBNull.
                this.dateShipped.Value = this.dateShipped.MinDate;
            }

            if (this.currentAction == ActionType.Edit)
            {
                // Rebinds the grid to the lines of this order in place of the starting table from
                // InitDataTables.
                dtOrderDetails = FpNorthWind.OrderDetails.FindOrderDetailsExc(this.orderID);
                this.BindDataToSpread(dtOrderDetails);
                DataRow rowOrder = dtOrders.Rows.Find(this.orderID);
                // The order's Customer value is used as the dtCustomers key in the next line.
                this.billCombo.Text = rowOrder["Customer"].ToString();
                DataRow rowCustomer = this.dtCustomers.Rows.Find(this.billCombo.Text);
                // The combo's Text matches no item (it shows names), so its selection, which OK
                // saves, is moved to the order's customer, and its text to that customer's name (an
                // index it already has leaves the ID); the ship fields are set from the order below.
                this.billCombo.SelectedIndex = this.dtCustomers.Rows.IndexOf(rowCustomer);
                this.billCombo.Text = this.billCombo.GetItemText(this.billCombo.SelectedItem);
                this.txtBillAddress.Text = rowCustomer["Address"].ToString();
                this.txtBillCity.Text = rowCustomer["City"].ToString();
                this.txtBillCountry.Text = rowCustomer["Country"].ToString();
                this.txtBillPostalCode.Text = rowCustomer["PostalCode"].ToString();
                this.txtBillRegion.Text = rowCustomer["Region"].ToString();
                this.txtFreight.Text = Convert.ToDecimal(rowOrder["Freight"]).ToString("C");
                this.txtShipAddress.Text = rowOrder["ShipAddress"].ToString();
                this.txtShipCity.Text = rowOrder["ShipCity"].ToString();
                this.txtShipCountry.Text = rowOrder["ShipCountry"].ToString();
                this.txtShipPostalCode.Text = rowOrder["ShipPostalCode"].ToString();
                this.txtShipRegion.Text = rowOrder["ShipRegion"].ToString();
                this.txtShipTo.Text = rowOrder["ShipName"].ToString();
                // The order stores the shipper by name; SetShipperByID maps that name onto a radio
                // button.
                this.SetShipperByID(rowOrder["Shipper"].ToString());
                this.dateOrder.Value = Convert.ToDateTime(rowOrder["OrderDate"]);
                this.dateRequired.Value = Convert.ToDateTime(rowOrder["RequiredDate"]);
                // A null shipped date is shown as MinDate, the same marker Insert uses.
                this.dateShipped.Value = rowOrder["ShippedDate"] == DBNull.Value ? this.dateShipped.MinDate : Convert.ToDateTime(rowOrder["ShippedDate"]);
                this.labelOrderID.Text = this.orderID.ToString();
                DataRow rowEmployee = dtEmployees.Rows.Find(rowOrder["EmployeeID"]);
                // Written in the same "First, Last" form as the list items, which
                // FindEmployeeIDByName later parses.
                this.salesCombo.Text = rowEmployee["FirstName"] + ", " + rowEmployee["LastName"];
            }
        }

        /// <summary>
        /// Wires the form and grid events. txtFreight.TextChanged gets two handlers, one to
        /// recompute the total and one to mark the form dirty.
        /// </summary>
        private void AddEventHandlers()
        {
            this.billCombo.SelectedIndexChanged += new EventHandler(this.billCombo_SelectedIndexChanged);
            this.listSpread.ComboDropDown += new FarPoint.Win.Spread.EditorNotifyEventHandler(listSpread_ComboDropDown);
            this.listSpread.ComboSelChange += new FarPoint.Win.Spread.EditorNotifyEventHandler(listSpread_ComboSelChange);
            this.listSpread.ComboCloseUp += new FarPoint.Win.Spread.EditorNotifyEventHandler(listSpread_ComboCloseUp);
            this.listSpread.ActiveSheet.CellChanged += new FarPoint.Win.Spread.SheetViewEventHandler(ActiveSheet_CellChanged);
            this.btnPrint.Click += new EventHandler(btnPrint_Click);
            this.txtFreight.TextChanged += new EventHandler(txtFreight_TextChanged);
            this.txtSub.TextChanged += new EventHandler(txtSub_TextChanged);
            this.btnOK.Click += new EventHandler(btnOK_Click);
            this.btnCancel.Click += new EventHandler(btnCancel_Click);
            this.txtFreight.Leave += new EventHandler(txtFreight_Leave);
            this.billCombo.TextChanged += new EventHandler(OrderDataChanged);
            this.txtShipAddress.TextChanged += new EventHandler(OrderDataChanged);
            this.txtShipCity.TextChanged += new EventHandler(OrderDataChanged);
            this.txtShipCountry.TextChanged += new EventHandler(OrderDataChanged);
            this.txtShipPostalCode.TextChanged += new EventHandler(OrderDataChanged);
            this.txtShipRegion.TextChanged += new EventHandler(OrderDataChanged);
            this.txtShipTo.TextChanged += new EventHandler(OrderDataChanged);
            this.txtFreight.TextChanged += new EventHandler(OrderDataChanged);
            this.salesCombo.TextChanged += new EventHandler(OrderDataChanged);
            // Model changes count only when cells are updated, and only while the form is visible.
            this.listSpread.ActiveSheet.Models.Data.Changed += new FarPoint.Win.Spread.Model.SheetDataModelEventHandler(Data_Changed);
        }


        /// <summary>
        /// When there are unsaved changes, asks in a Yes/No box and closes only on Yes; with no
        /// changes it closes at once.
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            if(this.dirtyState)
            {
                if (MessageBox.Show("窗口关闭将会丢失为保存的内容。 \r\n是否继续吗？", "确定", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) == DialogResult.Yes)
                {
                    this.Close();
                    return;
                }
            }
            else
            {
                this.Close();
            }
        }

        /// <summary>
        /// Saves only when something changed and both combos have a selection. With no changes OK
        /// just closes the form, and a failed validation leaves it open.
        /// </summary>
        private void btnOK_Click(object sender, EventArgs e)
        {
            if (this.dirtyState)
            {
                if (this.ValidateInput())
                {
                    if (this.currentAction == ActionType.Insert || this.currentAction == ActionType.Edit)
                    {
                        
                        // Header fields are in a fixed positional order that
                        // FpNorthWind.Orders.Insert and Update receive as they are.
                        object[] orderFields = new object[13] 
                                {
                                     this.dtCustomers.Rows[this.billCombo.SelectedIndex]["CustomerID"],
                                    this.FindEmployeeIDByName(this.salesCombo.Text),                                                               
                                    this.dateOrder.Value,
                                    this.dateRequired.Value,
                                    this.dateShipped.Value.Date == this.dateShipped.MinDate.Date ? (object)DBNull.Value : this.dateShipped.Value,
                                    this.GetShipperID(),
                                    Convert.ToDecimal(this.txtFreight.Text.Substring(1, this.txtFreight.TextLength - 1)),
                                    this.txtShipTo.Text,
                                    this.txtShipAddress.Text,
                                    this.txtShipCity.Text,
                                    this.txtShipRegion.Text == "" ? " " : this.txtShipRegion.Text,
                                    this.txtShipPostalCode.Text,
                                    this.txtShipCountry.Text
                                };

                        bool result = true;

                        if (this.currentAction == ActionType.Insert)
                        {
                            this.orderID = (Int32)FpNorthWind.Orders.Insert(orderFields);
                        }
                        else if (this.currentAction == ActionType.Edit)
                        {
                            FpNorthWind.Orders.Update(this.orderID, orderFields);
                            // Edit replaces the order's lines, deleting all of them so that the
                            // loop below inserts the current grid rows afresh.
                            FpNorthWind.OrderDetails.Delete(this.orderID);
                        }

                        for (int i = 0; i < this.dtOrderDetails.Rows.Count; i++)
                        {
                            orderFields = new object[5]
                            {
                                this.orderID,
                                this.dtOrderDetails.Rows[i]["ProductID"],                            
                                this.dtOrderDetails.Rows[i]["UnitPrice"],
                                this.dtOrderDetails.Rows[i]["Quantity"],
                                this.dtOrderDetails.Rows[i]["Discount"]
                            };
                            // result is ANDed over every insert, so the form closes only when
                            // every detail insert returned true; otherwise it stays open and says so.
                            result &= FpNorthWind.OrderDetails.Insert(orderFields);

                        }
                        if (result == true)
                        {
                            
                            if (this.currentAction == ActionType.Edit)
                            {
                                // LoadDataRow updates the caller's row that has the same key,
                                // using the freshly read database row.
                                this.dtOrders.LoadDataRow(FpNorthWind.Orders.GetOrderByID(this.orderID).ItemArray, LoadOption.OverwriteChanges);                            
                                MessageBox.Show("您的修改已保存。", "保存修改", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                            }
                            else
                            {
                                // A new order is read back as the last row and added to the
                                // caller's table.
                                this.dtOrders.LoadDataRow(FpNorthWind.Orders.GetLastRow().ItemArray, LoadOption.OverwriteChanges);
                                MessageBox.Show("新订单已录入。", "新订单", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                            }
                            this.Close();
                        }
                        else
                        {
                            // The order itself is stored by now, so OK again saves it as an edit:
                            // its header is updated and all its lines are written again.
                            this.currentAction = ActionType.Edit;
                            MessageBox.Show("订单明细未能全部保存。", "保存失败", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        }
                    }
                }
            }
            else
            {
                this.Close();
            }
        }

        /// <summary>
        /// Only requires a selected customer and a selected salesperson; the other fields are saved
        /// as they are.
        /// </summary>
        private bool ValidateInput()
        {
            if (this.billCombo.SelectedIndex < 0)
            {
                MessageBox.Show("Please select the Bill info.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }
            if(this.salesCombo.SelectedIndex <0)
            {
                MessageBox.Show("Please select the salesperson.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }

            return true;
        }

        /// <summary>
        /// Any subtotal change recomputes the total; the freight value returned is not needed here.
        /// </summary>
        private void txtSub_TextChanged(object sender, EventArgs e)
        {
            decimal dFreight;

            this.ReCalculateTotal(out dFreight);

        }

        /// <summary>
        /// Recomputes the total on each keystroke but leaves the typed text alone; txtFreight_Leave
        /// reformats it.
        /// </summary>
        private void txtFreight_TextChanged(object sender, EventArgs e)
        {
            decimal dFreight;

            this.ReCalculateTotal(out dFreight);
        }

        /// <summary>
        /// Builds an invoice from what the form shows, including unsaved edits, and shows it
        /// modally before disposing it.
        /// </summary>
        private void btnPrint_Click(object sender, EventArgs e)
        {
            Invoice invoice = new Invoice();
            invoice.AddBillInfo(this.billCombo.Text, this.txtBillAddress.Text, this.txtBillCity.Text, this.txtBillCountry.Text);
            invoice.AddShipInfo(this.txtShipTo.Text, this.txtShipAddress.Text, this.txtShipCity.Text, this.txtShipCountry.Text);
            // SelectedItem is a DataRowView because billCombo is bound to a DataTable.
            invoice.AddOrderInfo(this.orderID, ((DataRowView)this.billCombo.SelectedItem).Row["CustomerID"].ToString(),
                this.salesCombo.Text, this.dateOrder.Value, this.dateRequired.Value, this.dateShipped.Value, this.GetShipperWay(),
                Convert.ToDecimal(this.txtFreight.Text.Substring(1, this.txtFreight.TextLength - 1)));

            for (int i = 0; i < this.listSpread.ActiveSheet.Rows.Count; i++)
            {
                // Skips grid rows with no product selected.
                if (this.listSpread.ActiveSheet.Cells[i, 0].Value != null)
                {
                    // Arguments are passed in this order: product ID, product name as shown,
                    // quantity, unit price, discount as formatted text, extended price.
                    invoice.AddOrderDetailsInfo(Convert.ToInt32(this.listSpread.ActiveSheet.Cells[i, 0].Value), this.listSpread.ActiveSheet.Cells[i, 0].Text, Convert.ToDouble(this.listSpread.ActiveSheet.Cells[i, 2].Value), Convert.ToDouble(this.listSpread.ActiveSheet.Cells[i, 1].Value), this.listSpread.ActiveSheet.Cells[i, 3].Text, Convert.ToDouble(this.listSpread.ActiveSheet.Cells[i, 4].Value));
                }
            }

            invoice.StartPosition = FormStartPosition.CenterParent;
            invoice.ShowDialog(this);
            invoice.Dispose();
        }

        /// <summary>
        /// Marks the form dirty. When an extended price changes, it sums column 4 over all rows,
        /// where empty cells count as 0, and writes the result to txtSub. That write triggers the
        /// total recalculation.
        /// </summary>
        private void ActiveSheet_CellChanged(object sender, FarPoint.Win.Spread.SheetViewEventArgs e)
        {
            if(this.Visible == true)
            {
                this.dirtyState = true;
            }
            if (e.Column == 4)
            {
                decimal total = 0;
                for (int i = 0; i < this.listSpread.ActiveSheet.RowCount; i++)
                {
                    total += Convert.ToDecimal(this.listSpread.ActiveSheet.Cells[i, 4].Value);
                }
                this.txtSub.Text = total.ToString("C");
            }
        }

        /// <summary>
        /// When the product list closes with a selection, rejects a product already used on another
        /// row. On a match it clears the row's product, price, quantity and discount. Editing
        /// always ends here.
        /// </summary>
        private void listSpread_ComboCloseUp(object sender, FarPoint.Win.Spread.EditorNotifyEventArgs e)
        {
            if (e.EditingControl is GeneralEditor)
            {
                FarPoint.Win.Spread.FpSpread comboBoxEditor = (FarPoint.Win.Spread.FpSpread)((GeneralEditor)e.EditingControl).SubEditor;
                if (comboBoxEditor.ActiveSheet.SelectionCount > 0)
                {
                    // Column 1 of the drop-down's active row is compared with the ProductName of
                    // the other rows.
                    if (this.RestrictDuplicatedProduct(((object)comboBoxEditor.ActiveSheet.Cells[comboBoxEditor.ActiveSheet.ActiveRowIndex, 1].Value).ToString(), this.listSpread.ActiveSheet.ActiveRowIndex))
                    {
                        MessageBox.Show("您选择了重复的产品。", "选择重复", MessageBoxButtons.OK);
                        this.listSpread.ActiveSheet.Cells[this.listSpread.ActiveSheet.ActiveRowIndex, 0].Value = null;
                        this.listSpread.ActiveSheet.Cells[this.listSpread.ActiveSheet.ActiveRowIndex, 1].Value = null;
                        this.listSpread.ActiveSheet.Cells[this.listSpread.ActiveSheet.ActiveRowIndex, 2].Value = null;
                        this.listSpread.ActiveSheet.Cells[this.listSpread.ActiveSheet.ActiveRowIndex, 3].Value = null;
                    }
                }
            }
            this.listSpread.StopCellEditing();
        }

        /// <summary>
        /// On choosing a product, fills the row with the product's price from the third field of
        /// its dtProducts row, with quantity 1 and discount 0.
        /// </summary>
        private void listSpread_ComboSelChange(object sender, FarPoint.Win.Spread.EditorNotifyEventArgs e)
        {
            if (e.EditingControl is FarPoint.Win.Spread.FpSpread)
            {
                FarPoint.Win.Spread.FpSpread comboBoxEditor = (FarPoint.Win.Spread.FpSpread)e.EditingControl;
                if (comboBoxEditor.ActiveSheet.SelectionCount > 0)
                {
                    object[] productArr = this.GetProductItemArray();
                    this.listSpread.ActiveSheet.Cells[this.listSpread.ActiveSheet.ActiveRowIndex, 1].Value = Convert.ToDecimal(productArr[2]);
                    this.listSpread.ActiveSheet.Cells[this.listSpread.ActiveSheet.ActiveRowIndex, 2].Value = 1;
                    this.listSpread.ActiveSheet.Cells[this.listSpread.ActiveSheet.ActiveRowIndex, 3].Value = 0;                    
                }
            }
        }

        /// <summary>
        /// Lays out the product drop-down on its first opening only, guarded by initialized.
        /// </summary>
        private void listSpread_ComboDropDown(object sender, FarPoint.Win.Spread.EditorNotifyEventArgs e)
        {
            if (e.EditingControl is GeneralEditor && this.initialized == false)
            {
                FarPoint.Win.Spread.FpSpread comboBoxEditor = (FarPoint.Win.Spread.FpSpread)((GeneralEditor)e.EditingControl).SubEditor;
                // Grouping reads column 4 as the category text, so it must run before that column
                // is removed.
                this.QuickGroupByCategory(comboBoxEditor);
                // After the removal the next column shifts to index 4 and is shown as an image.
                comboBoxEditor.ActiveSheet.Columns.Remove(4, 1);                
                comboBoxEditor.ActiveSheet.Columns[0].Visible = false;
                comboBoxEditor.ActiveSheet.Columns[1].Width = comboBoxEditor.ActiveSheet.GetPreferredColumnWidth(1);
                comboBoxEditor.ActiveSheet.Columns[2].Width = comboBoxEditor.ActiveSheet.GetPreferredColumnWidth(2);
                comboBoxEditor.ActiveSheet.Columns[3].Width = comboBoxEditor.ActiveSheet.GetPreferredColumnWidth(3);
                comboBoxEditor.ActiveSheet.Columns[4].CellType = new ImageCellType();
                comboBoxEditor.ActiveSheet.Columns[4].Width = comboBoxEditor.ActiveSheet.GetPreferredColumnWidth(4);
                comboBoxEditor.ActiveSheet.RowHeader.Visible = true;
                this.initialized = true;
                
            }
        }

        /// <summary>
        /// Fills the read-only bill fields from the chosen customer and copies them into the ship
        /// fields, with the company name as the ship-to name, replacing any ship values already
        /// typed.
        /// </summary>
        private void billCombo_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.txtBillAddress.Text = this.dtCustomers.Rows[this.billCombo.SelectedIndex]["Address"].ToString();
            this.txtBillCity.Text = this.dtCustomers.Rows[this.billCombo.SelectedIndex]["City"].ToString();
            this.txtBillPostalCode.Text = this.dtCustomers.Rows[this.billCombo.SelectedIndex]["PostalCode"].ToString();
            this.txtBillRegion.Text = this.dtCustomers.Rows[this.billCombo.SelectedIndex]["Region"].ToString();
            this.txtBillCountry.Text = this.dtCustomers.Rows[this.billCombo.SelectedIndex]["Country"].ToString();
            this.txtShipTo.Text = this.dtCustomers.Rows[this.billCombo.SelectedIndex]["CompanyName"].ToString();
            this.txtShipAddress.Text = this.txtBillAddress.Text;
            this.txtShipCity.Text = this.txtBillCity.Text;
            this.txtShipRegion.Text = this.txtBillRegion.Text;
            this.txtShipPostalCode.Text = this.txtBillPostalCode.Text;
            this.txtShipCountry.Text = this.txtBillCountry.Text;
        }

        /// <summary>
        /// On leaving the field, rewrites freight in currency format. Text that does not parse
        /// becomes 0, so "abc" is shown as zero currency.
        /// </summary>
        private void txtFreight_Leave(object sender, EventArgs e)
        {
            decimal dFreight;
            this.ReCalculateTotal(out dFreight);
            this.txtFreight.Text = dFreight.ToString("C");
        }

        private void Data_Changed(object sender, FarPoint.Win.Spread.Model.SheetDataModelEventArgs e)
        {
            if (this.Visible == true && e.Type == FarPoint.Win.Spread.Model.SheetDataModelEventType.CellsUpdated)
            {
                this.dirtyState = true;
            }
        }

        /// <summary>
        /// Shared TextChanged handler for the header fields; the visibility check ignores values
        /// set during construction.
        /// </summary>
        private void OrderDataChanged(object sender, System.EventArgs e)
        {
            if (this.Visible == true)
            {
                this.dirtyState = true;
            }
        }


        /// <summary>
        /// Speedy maps to 1 and United to 2; every other state, Federal or none checked, gives 3.
        /// </summary>
        private int GetShipperID()
        {
            if (this.radioSpeedy.Checked == true)
            {
                return 1;
            }
            if (this.radioUnited.Checked == true)
            {
                return 2;
            }
            return 3;
        }

        /// <summary>
        /// Returns the shipper name for the invoice, or an empty string when no option is checked.
        /// </summary>
        private string GetShipperWay()
        {
            if (this.radioSpeedy.Checked == true)
            {
                return "Speedy";
            }
            if (this.radioUnited.Checked == true)
            {
                return "United";
            }
            if (this.radioFederal.Checked == true)
            {
                return "Federal";
            }
            return string.Empty;
        }

        /// <summary>
        /// Exact match on the stored shipper name; any other value, null included, selects Federal.
        /// </summary>
        private void SetShipperByID(string shipper)
        {
            if (string.Compare(shipper, "Speedy Express") == 0)
            {
                this.radioSpeedy.Checked = true;
                
            }
            else if (string.Compare(shipper, "United Package") == 0)
            {
                this.radioUnited.Checked = true;
            }
            else
                this.radioFederal.Checked = true;
        }

        /// <summary>
        /// Returns true when another non-empty row holds a product with this name. The active row
        /// is skipped so that re-choosing its own product is allowed.
        /// </summary>
        private bool RestrictDuplicatedProduct(string name, int activeRowIndex)
        {
            for (int i = 0; i < this.listSpread.ActiveSheet.RowCount; i++)
            {
                if (i != activeRowIndex && this.listSpread.ActiveSheet.Cells[i, 0].Value != null)
                {
                    string strName = dtProducts.Rows.Find(this.listSpread.ActiveSheet.Cells[i, 0].Value)["ProductName"].ToString();
                    if (strName != null && strName == name)
                    {
                        return true;
                    }
                }
            }
            return false;
        }
        
        /// <summary>
        /// Turns "First, Last" into an employee ID. Splitting on comma and space gives ["First",
        /// "", "Last"], so the last name is at index 2. Quotes are doubled for the RowFilter
        /// literal, and the result is column 0 of the first match, or -1 if none.
        /// </summary>
        private int FindEmployeeIDByName(string name)
        {
            DataView dataView = new DataView(dtEmployees);
            string[] strNames = name.Split(new char[] { ',', ' ' });
            string firstName = strNames[0];
            string lastName = strNames[2];
            dataView.RowFilter = "FirstName = '" + firstName.Replace("'", "''") + "' AND LastName = '" + lastName.Replace("'", "''") + "'";
            if (dataView.Count > 0)
            {
                System.Collections.IEnumerator myEnumerator = dataView.GetEnumerator();
                myEnumerator.MoveNext();
                return (int)((DataRowView)myEnumerator.Current).Row[0];
            }
            return -1;
        }

        /// <summary>
        /// Parses freight and subtotal as currency in the current culture, using 0 for text that
        /// fails to parse, writes their sum to txtTotal and returns the parsed freight.
        /// </summary>
        private void ReCalculateTotal(out decimal dFreight)
        {
            string curSymbol = System.Globalization.NumberFormatInfo.CurrentInfo.CurrencySymbol;
            decimal freight;

            try
            {
                freight = decimal.Parse(this.txtFreight.Text, System.Globalization.NumberStyles.Currency);
            }
            catch
            {
                freight = 0.0M;
            }

            decimal sub;
            try
            {
                sub = decimal.Parse(this.txtSub.Text, System.Globalization.NumberStyles.Currency);
            }
            catch
            {
                sub = 0.0M;
            }



            dFreight = freight;

            this.txtTotal.Text = (freight + sub).ToString("C");
        }

        /// <summary>
        /// Groups runs of consecutive rows with the same column-4 text. For the values A, A, B, C,
        /// C, C the counts are [2, 1, 3] and AddRangeGroup receives (0, 1), (2, 0) and (3, 2). It
        /// reads row 0 first, so the sheet needs at least one row.
        /// </summary>
        private void QuickGroupByCategory(FarPoint.Win.Spread.FpSpread spread)
        {
            string categoryName = "";
            categoryName = ((Object)spread.ActiveSheet.Cells[0, 4].Value).ToString();
            int groupCntIndex = 0;
            List<int> groupCntList = new List<int>();
            groupCntList.Add(1);
            for (int i = 1; i < spread.ActiveSheet.RowCount; i++)
            {
                if (((Object)spread.ActiveSheet.Cells[i, 4].Value).ToString() == categoryName)
                {
                    groupCntList[groupCntIndex] += 1;
                }
                else
                {
                    groupCntList.Add(1);
                    groupCntIndex = groupCntIndex + 1;
                    categoryName = ((Object)spread.ActiveSheet.Cells[i, 4].Value).ToString();
                }
            }
            int iGroupStart = 0;
            for (int i = 0; i < groupCntList.Count; i++)
            {
                spread.ActiveSheet.Rows.AddRangeGroup(iGroupStart, groupCntList[i] - 1);
                iGroupStart = iGroupStart + groupCntList[i];
            }
        }

        /// <summary>
        /// Replaces each product's Picture bytes with a decoded Image in a new Category column,
        /// then drops Picture. The drop-down later shows this image column.
        /// </summary>
        private void ProcessProducts(DataTable dt)
        {
            DataColumn dCol = new DataColumn("Category", typeof(System.Drawing.Image));
            dt.Columns.Add(dCol);
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                byte[] arrByte = (byte[])dt.Rows[i]["Picture"];
                // Decoding starts at byte offset 78 of the stored picture.
                byte[] arrByte2 = new byte[arrByte.Length - 78];
                for (int j = 0; j < arrByte2.Length; j++)
                {
                    arrByte2[j] = arrByte[j + 78];
                }
                Bitmap categoryImage;

                using (System.IO.MemoryStream stream = new System.IO.MemoryStream(arrByte2))
                {
                    stream.Write(arrByte2, 0, arrByte2.Length);
                    // Write leaves the position at the end, so it is reset to 0 before decoding.
                    stream.Position = 0;
                    using (Image decoded = Image.FromStream(stream, true))
                    {
                        // Copied into a new Bitmap so the image no longer needs the stream once
                        // both are disposed.
                        categoryImage = new Bitmap(decoded);
                    }
                }
                dt.Rows[i]["Category"] = categoryImage;
            }
            dt.Columns.Remove(dt.Columns["Picture"]);
        }

        /// <summary>
        /// Looks up the product whose ID is in the active cell; used right after a drop-down
        /// selection.
        /// </summary>
        private object[] GetProductItemArray()
        {
            return this.dtProducts.Rows.Find(this.listSpread.ActiveSheet.ActiveCell.Value).ItemArray;
        }

        /// <summary>
        /// Disposes the designer components along with the form.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates and lays out the controls; events are attached in AddEventHandlers. The detail
        /// sheet ends in A1 reference style, which the extended-price formula in BindDataToSpread
        /// is written in.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Orders));
            this.label1 = new System.Windows.Forms.Label();
            this.billCombo = new System.Windows.Forms.ComboBox();
            this.txtBillAddress = new System.Windows.Forms.TextBox();
            this.txtBillCity = new System.Windows.Forms.TextBox();
            this.label2 = new System.Windows.Forms.Label();
            this.txtShipAddress = new System.Windows.Forms.TextBox();
            this.label3 = new System.Windows.Forms.Label();
            this.salesCombo = new System.Windows.Forms.ComboBox();
            this.radioSpeedy = new System.Windows.Forms.RadioButton();
            this.radioFederal = new System.Windows.Forms.RadioButton();
            this.radioUnited = new System.Windows.Forms.RadioButton();
            this.label5 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.dateOrder = new System.Windows.Forms.DateTimePicker();
            this.label7 = new System.Windows.Forms.Label();
            this.dateRequired = new System.Windows.Forms.DateTimePicker();
            this.label8 = new System.Windows.Forms.Label();
            this.listSpread = new FarPoint.Win.Spread.FpSpread();
            this.toolStrip1 = new System.Windows.Forms.ToolStrip();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.txtTotal = new System.Windows.Forms.TextBox();
            this.txtFreight = new System.Windows.Forms.TextBox();
            this.txtSub = new System.Windows.Forms.TextBox();
            this.label11 = new System.Windows.Forms.Label();
            this.label10 = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.txtShipTo = new System.Windows.Forms.TextBox();
            this.btnCancel = new System.Windows.Forms.Button();
            this.txtBillRegion = new System.Windows.Forms.TextBox();
            this.txtBillPostalCode = new System.Windows.Forms.TextBox();
            this.txtBillCountry = new System.Windows.Forms.TextBox();
            this.txtShipCity = new System.Windows.Forms.TextBox();
            this.txtShipRegion = new System.Windows.Forms.TextBox();
            this.txtShipPostalCode = new System.Windows.Forms.TextBox();
            this.txtShipCountry = new System.Windows.Forms.TextBox();
            this.btnOK = new System.Windows.Forms.Button();
            this.labelOrderID = new System.Windows.Forms.Label();
            this.dateShipped = new System.Windows.Forms.DateTimePicker();
            this.btnPrint = new System.Windows.Forms.Button();
            this.listSpread_Sheet1 = new FarPoint.Win.Spread.SheetView();
            ((System.ComponentModel.ISupportInitialize)(this.listSpread)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.listSpread_Sheet1)).BeginInit();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.Navy;
            this.label1.Location = new System.Drawing.Point(12, 9);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(44, 15);
            this.label1.TabIndex = 0;
            this.label1.Text = "收票人:";
            // 
            // billCombo
            // 
            this.billCombo.BackColor = System.Drawing.Color.White;
            this.billCombo.FormattingEnabled = true;
            this.billCombo.Location = new System.Drawing.Point(65, 6);
            this.billCombo.Name = "billCombo";
            this.billCombo.Size = new System.Drawing.Size(276, 22);
            this.billCombo.TabIndex = 1;
            // 
            // txtBillAddress
            // 
            this.txtBillAddress.BackColor = System.Drawing.Color.LightGray;
            this.txtBillAddress.Location = new System.Drawing.Point(65, 35);
            this.txtBillAddress.Multiline = true;
            this.txtBillAddress.Name = "txtBillAddress";
            this.txtBillAddress.ReadOnly = true;
            this.txtBillAddress.Size = new System.Drawing.Size(276, 40);
            this.txtBillAddress.TabIndex = 2;
            // 
            // txtBillCity
            // 
            this.txtBillCity.BackColor = System.Drawing.Color.LightGray;
            this.txtBillCity.Location = new System.Drawing.Point(65, 81);
            this.txtBillCity.Name = "txtBillCity";
            this.txtBillCity.ReadOnly = true;
            this.txtBillCity.Size = new System.Drawing.Size(88, 22);
            this.txtBillCity.TabIndex = 2;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.ForeColor = System.Drawing.Color.Navy;
            this.label2.Location = new System.Drawing.Point(348, 9);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(52, 15);
            this.label2.TabIndex = 0;
            this.label2.Text = "收货人:";
            // 
            // txtShipAddress
            // 
            this.txtShipAddress.BackColor = System.Drawing.Color.White;
            this.txtShipAddress.Location = new System.Drawing.Point(411, 35);
            this.txtShipAddress.Multiline = true;
            this.txtShipAddress.Name = "txtShipAddress";
            this.txtShipAddress.Size = new System.Drawing.Size(276, 40);
            this.txtShipAddress.TabIndex = 2;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.ForeColor = System.Drawing.Color.Navy;
            this.label3.Location = new System.Drawing.Point(12, 157);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(82, 15);
            this.label3.TabIndex = 3;
            this.label3.Text = "销售员:";
            // 
            // salesCombo
            // 
            this.salesCombo.FormattingEnabled = true;
            this.salesCombo.Location = new System.Drawing.Point(100, 154);
            this.salesCombo.Name = "salesCombo";
            this.salesCombo.Size = new System.Drawing.Size(210, 22);
            this.salesCombo.TabIndex = 4;
            // 
            // radioSpeedy
            // 
            this.radioSpeedy.AutoSize = true;
            this.radioSpeedy.BackColor = System.Drawing.Color.Transparent;
            this.radioSpeedy.Checked = true;
            this.radioSpeedy.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioSpeedy.ForeColor = System.Drawing.Color.Navy;
            this.radioSpeedy.Location = new System.Drawing.Point(20, 23);
            this.radioSpeedy.Name = "radioSpeedy";
            this.radioSpeedy.Size = new System.Drawing.Size(67, 19);
            this.radioSpeedy.TabIndex = 5;
            this.radioSpeedy.TabStop = true;
            this.radioSpeedy.Text = "Speedy";
            this.radioSpeedy.UseVisualStyleBackColor = false;
            // 
            // radioFederal
            // 
            this.radioFederal.AutoSize = true;
            this.radioFederal.BackColor = System.Drawing.Color.Transparent;
            this.radioFederal.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioFederal.ForeColor = System.Drawing.Color.Navy;
            this.radioFederal.Location = new System.Drawing.Point(262, 21);
            this.radioFederal.Name = "radioFederal";
            this.radioFederal.Size = new System.Drawing.Size(67, 19);
            this.radioFederal.TabIndex = 5;
            this.radioFederal.Text = "Federal";
            this.radioFederal.UseVisualStyleBackColor = false;
            // 
            // radioUnited
            // 
            this.radioUnited.AutoSize = true;
            this.radioUnited.BackColor = System.Drawing.Color.Transparent;
            this.radioUnited.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.radioUnited.ForeColor = System.Drawing.Color.Navy;
            this.radioUnited.Location = new System.Drawing.Point(144, 23);
            this.radioUnited.Name = "radioUnited";
            this.radioUnited.Size = new System.Drawing.Size(61, 19);
            this.radioUnited.TabIndex = 5;
            this.radioUnited.Text = "United";
            this.radioUnited.UseVisualStyleBackColor = false;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label5.ForeColor = System.Drawing.Color.Navy;
            this.label5.Location = new System.Drawing.Point(14, 204);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(57, 15);
            this.label5.TabIndex = 8;
            this.label5.Text = "订单 ID:";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = System.Drawing.Color.Navy;
            this.label6.Location = new System.Drawing.Point(147, 204);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(72, 15);
            this.label6.TabIndex = 9;
            this.label6.Text = "订单日期:";
            // 
            // dateOrder
            // 
            this.dateOrder.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dateOrder.Location = new System.Drawing.Point(217, 200);
            this.dateOrder.Name = "dateOrder";
            this.dateOrder.Size = new System.Drawing.Size(92, 22);
            this.dateOrder.TabIndex = 10;
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.BackColor = System.Drawing.Color.Transparent;
            this.label7.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.ForeColor = System.Drawing.Color.Navy;
            this.label7.Location = new System.Drawing.Point(315, 204);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(90, 15);
            this.label7.TabIndex = 9;
            this.label7.Text = "要求日期:";
            // 
            // dateRequired
            // 
            this.dateRequired.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dateRequired.Location = new System.Drawing.Point(403, 200);
            this.dateRequired.Name = "dateRequired";
            this.dateRequired.Size = new System.Drawing.Size(96, 22);
            this.dateRequired.TabIndex = 10;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label8.ForeColor = System.Drawing.Color.Navy;
            this.label8.Location = new System.Drawing.Point(505, 204);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(85, 15);
            this.label8.TabIndex = 9;
            this.label8.Text = "运送日期:";
            // 
            // listSpread
            // 
            this.listSpread.About = "4.0.0.2005";
            this.listSpread.AccessibleDescription = "";
            this.listSpread.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.listSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never;
            this.listSpread.Location = new System.Drawing.Point(11, 228);
            this.listSpread.Name = "listSpread";
            this.listSpread.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
            this.listSpread_Sheet1});
            this.listSpread.Size = new System.Drawing.Size(674, 100);
            this.listSpread.TabIndex = 11;
            // 
            // toolStrip1
            // 
            this.toolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.toolStrip1.Location = new System.Drawing.Point(0, 483);
            this.toolStrip1.Name = "toolStrip1";
            this.toolStrip1.Size = new System.Drawing.Size(702, 25);
            this.toolStrip1.TabIndex = 14;
            this.toolStrip1.Text = "toolStrip1";
            // 
            // groupBox1
            // 
            this.groupBox1.BackColor = System.Drawing.Color.Transparent;
            this.groupBox1.Controls.Add(this.radioSpeedy);
            this.groupBox1.Controls.Add(this.radioUnited);
            this.groupBox1.Controls.Add(this.radioFederal);
            this.groupBox1.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.groupBox1.ForeColor = System.Drawing.Color.Navy;
            this.groupBox1.Location = new System.Drawing.Point(351, 134);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(336, 60);
            this.groupBox1.TabIndex = 15;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "运送方式:";
            // 
            // groupBox2
            // 
            this.groupBox2.BackColor = System.Drawing.Color.Transparent;
            this.groupBox2.Controls.Add(this.txtTotal);
            this.groupBox2.Controls.Add(this.txtFreight);
            this.groupBox2.Controls.Add(this.txtSub);
            this.groupBox2.Controls.Add(this.label11);
            this.groupBox2.Controls.Add(this.label10);
            this.groupBox2.Controls.Add(this.label9);
            this.groupBox2.ForeColor = System.Drawing.Color.Black;
            this.groupBox2.Location = new System.Drawing.Point(509, 334);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(178, 92);
            this.groupBox2.TabIndex = 15;
            this.groupBox2.TabStop = false;
            // 
            // txtTotal
            // 
            this.txtTotal.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.txtTotal.BackColor = System.Drawing.Color.LightGray;
            this.txtTotal.Location = new System.Drawing.Point(68, 68);
            this.txtTotal.Name = "txtTotal";
            this.txtTotal.ReadOnly = true;
            this.txtTotal.Size = new System.Drawing.Size(100, 22);
            this.txtTotal.TabIndex = 5;
            // 
            // txtFreight
            // 
            this.txtFreight.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.txtFreight.Location = new System.Drawing.Point(68, 40);
            this.txtFreight.Name = "txtFreight";
            this.txtFreight.Size = new System.Drawing.Size(100, 22);
            this.txtFreight.TabIndex = 6;
            // 
            // txtSub
            // 
            this.txtSub.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.txtSub.BackColor = System.Drawing.Color.LightGray;
            this.txtSub.Location = new System.Drawing.Point(68, 12);
            this.txtSub.Name = "txtSub";
            this.txtSub.ReadOnly = true;
            this.txtSub.Size = new System.Drawing.Size(100, 22);
            this.txtSub.TabIndex = 7;
            // 
            // label11
            // 
            this.label11.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.label11.AutoSize = true;
            this.label11.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label11.ForeColor = System.Drawing.Color.Navy;
            this.label11.Location = new System.Drawing.Point(8, 71);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(38, 15);
            this.label11.TabIndex = 2;
            this.label11.Text = "合计:";
            // 
            // label10
            // 
            this.label10.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.label10.AutoSize = true;
            this.label10.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label10.ForeColor = System.Drawing.Color.Navy;
            this.label10.Location = new System.Drawing.Point(8, 43);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(49, 15);
            this.label10.TabIndex = 3;
            this.label10.Text = "货物:";
            // 
            // label9
            // 
            this.label9.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.label9.AutoSize = true;
            this.label9.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label9.ForeColor = System.Drawing.Color.Navy;
            this.label9.Location = new System.Drawing.Point(8, 15);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(57, 15);
            this.label9.TabIndex = 4;
            this.label9.Text = "Subtotal:";
            // 
            // txtShipTo
            // 
            this.txtShipTo.BackColor = System.Drawing.Color.White;
            this.txtShipTo.Location = new System.Drawing.Point(411, 6);
            this.txtShipTo.Name = "txtShipTo";
            this.txtShipTo.Size = new System.Drawing.Size(276, 22);
            this.txtShipTo.TabIndex = 16;
            // 
            // btnCancel
            // 
            this.btnCancel.Location = new System.Drawing.Point(612, 445);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 17;
            this.btnCancel.Text = "取消";
            this.btnCancel.UseVisualStyleBackColor = true;
            // 
            // txtBillRegion
            // 
            this.txtBillRegion.BackColor = System.Drawing.Color.LightGray;
            this.txtBillRegion.Location = new System.Drawing.Point(159, 81);
            this.txtBillRegion.Name = "txtBillRegion";
            this.txtBillRegion.ReadOnly = true;
            this.txtBillRegion.Size = new System.Drawing.Size(88, 22);
            this.txtBillRegion.TabIndex = 2;
            // 
            // txtBillPostalCode
            // 
            this.txtBillPostalCode.BackColor = System.Drawing.Color.LightGray;
            this.txtBillPostalCode.Location = new System.Drawing.Point(253, 81);
            this.txtBillPostalCode.Name = "txtBillPostalCode";
            this.txtBillPostalCode.ReadOnly = true;
            this.txtBillPostalCode.Size = new System.Drawing.Size(88, 22);
            this.txtBillPostalCode.TabIndex = 2;
            // 
            // txtBillCountry
            // 
            this.txtBillCountry.BackColor = System.Drawing.Color.LightGray;
            this.txtBillCountry.Location = new System.Drawing.Point(202, 109);
            this.txtBillCountry.Name = "txtBillCountry";
            this.txtBillCountry.ReadOnly = true;
            this.txtBillCountry.Size = new System.Drawing.Size(139, 22);
            this.txtBillCountry.TabIndex = 2;
            // 
            // txtShipCity
            // 
            this.txtShipCity.BackColor = System.Drawing.Color.White;
            this.txtShipCity.Location = new System.Drawing.Point(411, 81);
            this.txtShipCity.Name = "txtShipCity";
            this.txtShipCity.Size = new System.Drawing.Size(88, 22);
            this.txtShipCity.TabIndex = 2;
            // 
            // txtShipRegion
            // 
            this.txtShipRegion.BackColor = System.Drawing.Color.White;
            this.txtShipRegion.Location = new System.Drawing.Point(505, 81);
            this.txtShipRegion.Name = "txtShipRegion";
            this.txtShipRegion.Size = new System.Drawing.Size(88, 22);
            this.txtShipRegion.TabIndex = 2;
            // 
            // txtShipPostalCode
            // 
            this.txtShipPostalCode.BackColor = System.Drawing.Color.White;
            this.txtShipPostalCode.Location = new System.Drawing.Point(599, 81);
            this.txtShipPostalCode.Name = "txtShipPostalCode";
            this.txtShipPostalCode.Size = new System.Drawing.Size(88, 22);
            this.txtShipPostalCode.TabIndex = 2;
            // 
            // txtShipCountry
            // 
            this.txtShipCountry.BackColor = System.Drawing.Color.White;
            this.txtShipCountry.Location = new System.Drawing.Point(548, 109);
            this.txtShipCountry.Name = "txtShipCountry";
            this.txtShipCountry.Size = new System.Drawing.Size(139, 22);
            this.txtShipCountry.TabIndex = 2;
            // 
            // btnOK
            // 
            this.btnOK.Location = new System.Drawing.Point(531, 445);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.TabIndex = 17;
            this.btnOK.Text = "确定";
            this.btnOK.UseVisualStyleBackColor = true;
            // 
            // labelOrderID
            // 
            this.labelOrderID.BackColor = System.Drawing.Color.LightGray;
            this.labelOrderID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelOrderID.Location = new System.Drawing.Point(69, 200);
            this.labelOrderID.Name = "labelOrderID";
            this.labelOrderID.Size = new System.Drawing.Size(72, 23);
            this.labelOrderID.TabIndex = 18;
            // 
            // dateShipped
            // 
            this.dateShipped.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dateShipped.Location = new System.Drawing.Point(589, 200);
            this.dateShipped.Name = "dateShipped";
            this.dateShipped.Size = new System.Drawing.Size(96, 22);
            this.dateShipped.TabIndex = 10;
            // 
            // btnPrint
            // 
            this.btnPrint.Font = new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnPrint.ForeColor = System.Drawing.Color.Navy;
            this.btnPrint.Image = global::FpWinEntry.Properties.Resources._07_16_;
            this.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnPrint.Location = new System.Drawing.Point(12, 445);
            this.btnPrint.Name = "btnPrint";
            this.btnPrint.Size = new System.Drawing.Size(131, 23);
            this.btnPrint.TabIndex = 13;
            this.btnPrint.Text = "打印折扣";
            this.btnPrint.UseVisualStyleBackColor = true;
            // 
            // listSpread_Sheet1
            // 
            this.listSpread_Sheet1.Reset();
            this.listSpread_Sheet1.SheetName = "Sheet1";
            this.listSpread_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
            this.listSpread_Sheet1.RowCount = 4;
            this.listSpread_Sheet1.FrozenColumnCount = 5;
            this.listSpread_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
            this.listSpread.SetViewportLeftColumn(0, 0, 5);
            this.listSpread.SetActiveViewport(0, 0, -1);
            // 
            // Orders
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 14F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(702, 508);
            this.Controls.Add(this.labelOrderID);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.txtShipTo);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.toolStrip1);
            this.Controls.Add(this.btnPrint);
            this.Controls.Add(this.listSpread);
            this.Controls.Add(this.dateShipped);
            this.Controls.Add(this.dateRequired);
            this.Controls.Add(this.dateOrder);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.salesCombo);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.txtShipCountry);
            this.Controls.Add(this.txtBillCountry);
            this.Controls.Add(this.txtShipPostalCode);
            this.Controls.Add(this.txtBillPostalCode);
            this.Controls.Add(this.txtShipRegion);
            this.Controls.Add(this.txtBillRegion);
            this.Controls.Add(this.txtShipCity);
            this.Controls.Add(this.txtBillCity);
            this.Controls.Add(this.txtShipAddress);
            this.Controls.Add(this.txtBillAddress);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.billCombo);
            this.Controls.Add(this.label1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "Orders";
            this.Text = "订单详细";
            ((System.ComponentModel.ISupportInitialize)(this.listSpread)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.listSpread_Sheet1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
