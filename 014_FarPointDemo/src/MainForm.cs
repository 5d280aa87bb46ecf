/*
 * Lists every Northwind order in a grid docked to the window's left. It opens an order window as
 * an MDI child, either for a new order or for the list's active row. The grid is bound to a
 * DataTable keyed on OrderID, and that same table is handed to each order window opened.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace FarPoint.Demo
{
    /// <summary>
    /// The program's main window: the Northwind orders listed in a grid at its left, and the MDI
    /// area where the order window opens, for a new order or for the order chosen in the list. The
    /// order window loads what it saves back into the listed table.
    /// </summary>
    public class MainForm : System.Windows.Forms.Form
    {
        private DataTable dtOrders;
        private System.Windows.Forms.ToolStrip toolStrip1;
        private System.Windows.Forms.ToolStripButton btnNew;
        private System.Windows.Forms.ToolStripButton btnEdit;
        private FarPoint.Win.Spread.FpSpread ordersSpread;
        private FarPoint.Win.Spread.SheetView ordersSpread_Sheet1;

        public MainForm()
        {
            this.InitializeComponent();
            this.dtOrders = FpNorthWind.Orders.GetOrders();
            this.ordersSpread.ActiveSheet.DataSource = this.dtOrders;
            this.ordersSpread.ActiveSheet.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect;
            // Stops the bound grid from offering an empty row at its end for adding orders.
            this.ordersSpread.ActiveSheet.GetDataView(false).AllowNew = false;
            this.btnNew.Click += new EventHandler(this.btnNew_Click);
            this.btnEdit.Click += new EventHandler(this.btnEdit_Click);
            this.ordersSpread.CellDoubleClick += new FarPoint.Win.Spread.CellClickEventHandler(this.ordersSpread_CellDoubleClick);
        }

        private void btnNew_Click(object sender, EventArgs e)
        {
            // -1 stands for no order, since no order has that ID; a new order gets its ID from
            // Orders.Insert when it is saved.
            new Orders(this, ActionType.Insert, this.dtOrders, -1).Show();
        }

        /// <summary>
        /// Opens the order of the list's active row.
        /// </summary>
        private void btnEdit_Click(object sender, EventArgs e)
        {
            int row = this.ordersSpread.ActiveSheet.ActiveRowIndex;
            // The active row indexes the table's DefaultView, the rows in the order the grid shows
            // them; an active row past the view's last row opens nothing.
            if (row < this.dtOrders.DefaultView.Count)
            {
                int key = Convert.ToInt32(this.dtOrders.DefaultView[row]["OrderID"]);
                new Orders(this, ActionType.Edit, this.dtOrders, key).Show();
            }
        }

        private void ordersSpread_CellDoubleClick(object sender, FarPoint.Win.Spread.CellClickEventArgs e)
        {
            // Shares the button's path, so it opens the active row's order.
            this.btnEdit_Click(sender, e);
        }

        private void InitializeComponent()
        {
            this.toolStrip1 = new System.Windows.Forms.ToolStrip();
            this.btnNew = new System.Windows.Forms.ToolStripButton();
            this.btnEdit = new System.Windows.Forms.ToolStripButton();
            this.ordersSpread = new FarPoint.Win.Spread.FpSpread();
            this.ordersSpread_Sheet1 = new FarPoint.Win.Spread.SheetView();
            ((System.ComponentModel.ISupportInitialize)(this.ordersSpread)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ordersSpread_Sheet1)).BeginInit();
            this.SuspendLayout();
            // 
            // toolStrip1
            // 
            this.toolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.btnNew, this.btnEdit });
            this.toolStrip1.Name = "toolStrip1";
            // 
            // btnNew
            // 
            this.btnNew.Name = "btnNew";
            this.btnNew.Text = "新订单";
            // 
            // btnEdit
            // 
            this.btnEdit.Name = "btnEdit";
            this.btnEdit.Text = "编辑订单";
            // 
            // ordersSpread
            // 
            this.ordersSpread.Dock = System.Windows.Forms.DockStyle.Left;
            this.ordersSpread.Name = "ordersSpread";
            this.ordersSpread.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] { this.ordersSpread_Sheet1 });
            this.ordersSpread.Size = new System.Drawing.Size(450, 600);
            this.ordersSpread.TabIndex = 1;
            // 
            // ordersSpread_Sheet1
            // 
            this.ordersSpread_Sheet1.Reset();
            this.ordersSpread_Sheet1.SheetName = "Orders";
            // 
            // MainForm
            // 
            this.ClientSize = new System.Drawing.Size(1180, 620);
            this.Controls.Add(this.ordersSpread);
            this.Controls.Add(this.toolStrip1);
            this.IsMdiContainer = true;
            this.Name = "MainForm";
            this.Text = "订单";
            ((System.ComponentModel.ISupportInitialize)(this.ordersSpread)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ordersSpread_Sheet1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
