/*
 * Each click handler runs one sheet-level call of the spreadsheet control on
 * fpSpread1.ActiveSheet, usually after writing sample data, and reports the outcome in label1,
 * listBox1 or a message box. The active sheet, label1 and listBox1 persist between clicks, so
 * selections, custom names, spans, merges and bindings from one handler remain in place when the
 * next runs, and index-based results depend on what came before. Three handlers build the same
 * two-table DataSet with a parent-child relation and bind it, and two fill a DataSet from an OLE
 * DB source at the path GetDBPath returns. Several handlers ask a yes/no question before the step
 * they show. The CellChanged and PropertyChanged handlers respond to events that other handlers
 * raise explicitly.
 */
namespace examplesCSharp
{
    using System;
    using System.Collections;
    using System.Data;
    using System.Data.OleDb;
    using System.Drawing;
    using System.Windows.Forms;
    using FarPoint.CalcEngine;
    using FarPoint.Win;
    using FarPoint.Win.Spread;
    using FarPoint.Win.Spread.CellType;
    using FarPoint.Win.Spread.Model;

    public partial class SViewForm : System.Windows.Forms.Form
    {
        // Example below for AddCustomName - FarPoint.Win.Spread.SheetView
        private void menuItem129_Click(object sender, System.EventArgs e)
        {
            // Registers the name Alpha with base cell (1, 1), so a cell formula can refer to it by
            // name; the name must exist before the formula that uses it is set.
            fpSpread1.ActiveSheet.AddCustomName("Alpha", "Sum(A1,A2)", 1, 1);
            fpSpread1.ActiveSheet.SetFormula(1, 1, "Alpha");
            // The two source values are written after the formula is set, so the sheet
            // recalculates the dependent cell once the inputs change.
            fpSpread1.ActiveSheet.SetValue(0, 0, 10);
            fpSpread1.ActiveSheet.SetValue(1, 0, 10);

            // Reads back the stored definition of Alpha at the same base cell, not the value
            // computed in cell (1, 1).
            label1.Text = fpSpread1.ActiveSheet.GetCustomName("Alpha", 1, 1).ToString();
        }

        //Example below for GetCustomNameEnumerator - FarPoint.Win.Spread.SheetView
        private void menuItem130_Click(object sender, System.EventArgs e)
        {
            // Two names are registered so the enumerator has at least two entries to step through.
            fpSpread1.ActiveSheet.AddCustomName("Alpha", "Sum(A1,A2)", 1, 1);
            fpSpread1.ActiveSheet.AddCustomName("Beta", "A1*A2", 2, 2);
            fpSpread1.ActiveSheet.SetFormula(1, 1, "Alpha");
            fpSpread1.ActiveSheet.SetFormula(2, 2, "Beta");
            fpSpread1.ActiveSheet.SetValue(0, 0, 10);
            fpSpread1.ActiveSheet.SetValue(1, 0, 10);

            IEnumerator i = fpSpread1.ActiveSheet.GetCustomNameEnumerator();

            // Array elements are evaluated left to right, so each Current read follows the
            // MoveNext that positions it; reading Current before the first MoveNext is not valid
            // under the IEnumerator contract.
            listBox1.Items.AddRange(
                new object[] {
                    i.MoveNext().ToString(),
                    i.Current.ToString(),
                    i.MoveNext().ToString(),
                    i.Current.ToString()
                });
        }

        //Example below for GetArray - FarPoint.Win.Spread.SheetView
        private void menuItem131_Click(object sender, System.EventArgs e)
        {
            // Each call writes a one-row, two-column block: this one fills row 1, columns 0 and 1.
            fpSpread1.ActiveSheet.SetArray(1, 0, new string[,] { { "One", "Two" } });
            // Fills row 2, columns 1 and 2, offset one column right of the first block.
            fpSpread1.ActiveSheet.SetArray(2, 1, new string[,] { { "Three", "Four" } });
            // Reads 3 rows by 2 columns starting at (1, 0), that is rows 1 to 3 and columns 0 to
            // 1; "Four" at (2, 2) lies outside this block, and row 3 is empty unless set
            // elsewhere.
            object[,] o = fpSpread1.ActiveSheet.GetArray(1, 0, 3, 2);
            // Element [0, 0] of the result maps to sheet cell (1, 0), which holds "One".
            label1.Text = "在数组中第一个元素的值是 " + o.GetValue(0, 0).ToString();
        }

        //Example below for AddDataRelation(d - FarPoint.Win.Spread.SheetView
        private void menuItem132_Click(object sender, System.EventArgs e)
        {
            // Create DataSet and the Customers and City/State Tables.	
            DataSet ds = new DataSet();
            DataTable tCust = ds.Tables.Add("Customers");
            DataTable tCity;
            DataColumnCollection cCust = tCust.Columns;
            // ID is the key that the child table's Owner column points at through the relation
            // added below.
            cCust.AddRange(new DataColumn[] { new DataColumn("LastName", typeof(string)), new DataColumn("FirstName", typeof(string)), new DataColumn("ID", typeof(int)) });

            // Add data to the Customers table
            DataRowCollection rCust = tCust.Rows;
            rCust.Add(new object[] { "Fielding", "William", 0 });
            rCust.Add(new object[] { "Williams", "Arthur", 1 });
            rCust.Add(new object[] { "Zuchini", "Theodore", 2 });

            // Add the City/State table (Note the Owner column in City/State)
            tCity = ds.Tables.Add("City/State");
            DataColumnCollection cCity = tCity.Columns;
            // Owner holds a customer ID; each City/State row belongs to the customer whose ID
            // matches.
            cCity.AddRange(new DataColumn[] { new DataColumn("City", typeof(string)), new DataColumn("Owner", typeof(int)), new DataColumn("State", typeof(string)) });

            // Add data to the City/State table			
            DataRowCollection rCity = tCity.Rows;
            // Owner values 0, 1 and 2 match the three customer IDs, so each customer has exactly
            // one child row.
            rCity.Add(new object[] { "Atlanta", 0, "Georgia" });
            rCity.Add(new object[] { "Boston", 1, "Mass." });
            rCity.Add(new object[] { "Tampa", 2, "Fla." });

            // Add the relation
            ds.Relations.Add("City/State", tCust.Columns["ID"], tCity.Columns["Owner"]);

            // Binding the DataSet and selecting Customers shows the parent table on the sheet,
            // with the related City/State rows available as child sheets under each customer row.
            fpSpread1.ActiveSheet.DataSource = ds;
            fpSpread1.ActiveSheet.DataMember = "Customers";
            // Column 2 is widened to 150 pixels.
            fpSpread1.ActiveSheet.SetColumnWidth(2, 150);
            // Opens the child rows of the first customer, whose ID is 0, so the Atlanta row
            // appears beneath it.
            fpSpread1.ActiveSheet.ExpandRow(0, true);

            // Walks from the sheet's data view to its DataSet and the named relation;
            // DataTable.ToString gives the table name, so the label ends with Customers.
            label1.Text = "在工作簿中数据关系的父表是 - " + fpSpread1.ActiveSheet.GetDataView(false).DataViewManager.DataSet.Relations["City/State"].ParentTable.ToString();
        }

        //Example below for GetEditor - Farpoint.Win.Spread.SheetView
        private void menuItem133_Click(object sender, System.EventArgs e)
        {
            // Editing starts on the active cell, so an editor exists to query.
            fpSpread1.EditMode = true;
            IEditor editor = fpSpread1.ActiveSheet.GetEditor(0, 0);
            // Convert.ToString returns an empty string for null, so the label stays valid if the
            // cell has no editor.
            label1.Text = "指定单元格的类型是 - " + Convert.ToString(editor);
        }

        //GetLastNonEmptyColumn
        private void menuItem134_Click(object sender, System.EventArgs e)
        {
            // The date cell type is assigned to column 2 before the dates are written into it.
            fpSpread1.ActiveSheet.Columns[2].CellType = new DateTimeCellType();
            for (int i = 0; i < 10; i++)
            {
                // Rows 0 to 9 of column 0 get 1 to 10; the value is i + 1 because rows start at
                // zero.
                fpSpread1.ActiveSheet.SetValue(i, 0, (object)(i + 1));
            }

            int t = 0;
            // Counting down from 106 to 97 yields ten characters, which t places in rows 0 to 9 of
            // column 1 in descending order.
            for (int i = 106; i > 96; i--) // 106 is the character code for j and 97 is for a
            {
                fpSpread1.ActiveSheet.SetValue(t, 1, (object)Convert.ToChar(i));
                t = t + 1;
            }

            DateTime d = System.DateTime.Now;

            for (int i = 0; i < 10; i++)
            {
                // Rows 0 to 9 of column 2 get today's date plus 0 to 9 days.
                fpSpread1.ActiveSheet.SetValue(i, 2, (object)d.AddDays(i));
            }

            // On a sheet otherwise empty, the last column holding data is 2 and the last row is 9,
            // because all three columns fill rows 0 to 9.
            label1.Text = "最后一个非空的列和行是: Column( " + fpSpread1.ActiveSheet.GetLastNonEmptyColumn(FarPoint.Win.Spread.NonEmptyItemFlag.Data).ToString() + ") - Row(" + fpSpread1.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data).ToString() + ")";
        }

        //Example below for GetRenderer - Farpoint.Win.Spread.SheetView
        private void menuItem135_Click(object sender, System.EventArgs e)
        {
            FarPoint.Win.Spread.CellType.IRenderer rend = fpSpread1.ActiveSheet.GetRenderer(0, 0);
            // Convert.ToString returns an empty string if no renderer is returned.
            label1.Text = "The renderer for the first cell is a - " + Convert.ToString(rend);
        }

        /// <summary>
        /// Shows the name of the sheet that GetRootSheet returns for the active sheet; for a child
        /// sheet of a hierarchy this differs from the active sheet.
        /// </summary>
        private void menuItem136_Click(object sender, System.EventArgs e)
        {
            FarPoint.Win.Spread.SheetView rootSheet = fpSpread1.ActiveSheet.GetRootSheet();
            label1.Text = "最上边的工作簿是 - " + rootSheet.SheetName;
        }

        //Example below for GetRowExpandable - Farpoint.Win.Spread.SheetView
        private void menuItem137_Click(object sender, System.EventArgs e)
        {
            // Create DataSet and the Customers and City/State Tables.	
            DataSet ds = new DataSet();
            DataTable tCust = ds.Tables.Add("Customers");
            DataTable tCity;
            DataColumnCollection cCust = tCust.Columns;
            cCust.AddRange(new DataColumn[] { new DataColumn("LastName", typeof(string)), new DataColumn("FirstName", typeof(string)), new DataColumn("ID", typeof(int)) });

            // Add data to the Customers table
            DataRowCollection rCust = tCust.Rows;
            rCust.Add(new object[] { "Fielding", "William", 0 });
            rCust.Add(new object[] { "Williams", "Arthur", 1 });
            rCust.Add(new object[] { "Zuchini", "Theodore", 2 });

            // Add the City/State table (Note the Owner column in City/State)
            tCity = ds.Tables.Add("City/State");
            DataColumnCollection cCity = tCity.Columns;
            cCity.AddRange(new DataColumn[] { new DataColumn("City", typeof(string)), new DataColumn("Owner", typeof(int)), new DataColumn("State", typeof(string)) });

            // Add data to the City/State table			
            DataRowCollection rCity = tCity.Rows;
            rCity.Add(new object[] { "Atlanta", 0, "Georgia" });
            rCity.Add(new object[] { "Boston", 1, "Mass." });
            rCity.Add(new object[] { "Tampa", 2, "Fla." });

            // Add the relation
            ds.Relations.Add("City/State", tCust.Columns["ID"], tCity.Columns["Owner"]);
            fpSpread1.ActiveSheet.DataSource = ds;
            fpSpread1.ActiveSheet.DataMember = "Customers";
            fpSpread1.ActiveSheet.SetColumnWidth(2, 150);
            // Row 0 stays bound to a customer with a related child row, but its expand control is
            // switched off.
            fpSpread1.ActiveSheet.SetRowExpandable(0, false);
            // The fixed text after the value is appended whatever GetRowExpandable returns.
            label1.Text = fpSpread1.ActiveSheet.GetRowExpandable(0).ToString() + " - Row 0 cannot be expanded";
        }

        //Example below for GetRowLabel - Farpoint.Win.Spread.SheetView
        private void menuItem138_Click(object sender, System.EventArgs e)
        {
            // Raising the header to three columns must come first, because header column 1 does
            // not exist while there is only one.
            fpSpread1.ActiveSheet.RowHeaderColumnCount = 3;
            // Sets the label in row 1 of header column 1, the middle of the three header columns.
            fpSpread1.ActiveSheet.SetRowLabel(1, 1, "Income");
            label1.Text = "行标签是 - " + fpSpread1.ActiveSheet.GetRowLabel(1, 1).ToString();
        }

        //Example below for GetRowMerge - Farpoint.Win.Spread.SheetView
        private void menuItem139_Click(object sender, System.EventArgs e)
        {
            // Create the schedule
            fpSpread1.ActiveSheet.RowCount = 12;
            // Twelve rows and five columns match exactly the twelve five-field records written
            // below.
            fpSpread1.ActiveSheet.ColumnCount = 5;
            fpSpread1.ActiveSheet.Columns[1].Width = 150;

            // SetClip parses tab-separated text into the 1 by 5 block starting at the given row,
            // one field per column.
            fpSpread1.ActiveSheet.SetClip(0, 0, 1, 5, "VS Live\tSan Francisco\tScott\tScott\t12:00");
            fpSpread1.ActiveSheet.SetClip(1, 0, 1, 5, "VS Live\tSan Francisco\tScott\tChris\t12:00");
            fpSpread1.ActiveSheet.SetClip(2, 0, 1, 5, "VS Live\tSan Francisco\tScott\tChris\t1:00");
            fpSpread1.ActiveSheet.SetClip(3, 0, 1, 5, "MSCE\tSan Francisco\tScott\tScott\t12:00");
            fpSpread1.ActiveSheet.SetClip(4, 0, 1, 5, "VS Live\tOrlando\tChris\tChris\t1:00");
            fpSpread1.ActiveSheet.SetClip(5, 0, 1, 5, "VS Live\tOrlando\tScott\tChris\t2:00");
            fpSpread1.ActiveSheet.SetClip(6, 0, 1, 5, "VS Live\tNew York\tGreg\tGreg\t2:00");
            fpSpread1.ActiveSheet.SetClip(7, 0, 1, 5, "VS Live\tNew York\tGreg\tJim\t2:00");
            fpSpread1.ActiveSheet.SetClip(8, 0, 1, 5, "VS Live\tNew York\tGreg\tJim\t3:00");
            fpSpread1.ActiveSheet.SetClip(9, 0, 1, 5, "VS Live\tNew York\tScott\tJim\t4:00");
            fpSpread1.ActiveSheet.SetClip(10, 0, 1, 5, "PRN\tRaleigh\tScott\tScott\t7:00");
            fpSpread1.ActiveSheet.SetClip(11, 0, 1, 5, "PRN\tCary\tJenny\tRyan\t6:00");

            DialogResult answer = MessageBox.Show("你想合并这些数据吗？", "GetColumnMerge", MessageBoxButtons.YesNo);
            if (answer == DialogResult.Yes)
            {
                // An index of -1 is passed to apply the policy to rows and columns as a whole;
                // Always merges adjacent cells whose contents match, such as the repeated event
                // and city values.
                fpSpread1.ActiveSheet.SetRowMerge(-1, MergePolicy.Always);
                fpSpread1.ActiveSheet.SetColumnMerge(-1, MergePolicy.Always);
                // Widens the control by one pixel, so each Yes answer adds another pixel to its
                // width.
                fpSpread1.SetBounds(fpSpread1.Bounds.X, fpSpread1.Bounds.Y, fpSpread1.Bounds.Width + 1, fpSpread1.Bounds.Height);

                label1.Text = (fpSpread1.ActiveSheet.GetRowMerge(-1)).ToString();
            }
        }

        //Example below for GetRowSizeable - Farpoint.Win.Spread.SheetView
        private void menuItem140_Click(object sender, System.EventArgs e)
        {
            // Turns off resizing of row 0 only.
            fpSpread1.ActiveSheet.SetRowSizeable(0, false);
            bool s = fpSpread1.ActiveSheet.GetRowSizeable(0);
            label1.Text = "GetRowSizeable for row 0 = " + s.ToString() + " - Try to resize the first row.";
        }

        //Example below for GetRowVisible - Farpoint.Win.Spread.SheetView
        private void menuItem141_Click(object sender, System.EventArgs e)
        {
            DialogResult answer = MessageBox.Show("是否隐藏第一行?", "Get/SetRowVisible", MessageBoxButtons.YesNo);
            if (answer == DialogResult.Yes)
            {
                // The row is hidden only on Yes; on No nothing changes and the label keeps its
                // text.
                fpSpread1.ActiveSheet.SetRowVisible(0, false);
                bool s = fpSpread1.ActiveSheet.GetRowVisible(0);
                label1.Text = "Get/SetRowVisible for row 0 = " + s.ToString();
            }
        }

        //Example below for GetSelection - FarPoint.Win.Spread.SheetView
        private void menuItem142_Click(object sender, System.EventArgs e)
        {
            // Two 2 by 2 blocks: rows 0 to 1 in columns 0 to 1, and in columns 3 to 4.
            fpSpread1.ActiveSheet.AddSelection(0, 0, 2, 2);
            fpSpread1.ActiveSheet.AddSelection(0, 3, 2, 2);
            DialogResult answer = MessageBox.Show("是否获得选择?", "GetSelection", MessageBoxButtons.YesNo);
            if (answer == DialogResult.Yes)
            {
                // Index 1 is the second selection; on a sheet with no prior selections that is the
                // block at (0, 3), so the label shows 0, 3, 2, 2.
                FarPoint.Win.Spread.Model.CellRange c = fpSpread1.ActiveSheet.GetSelection(1);
                label1.Text = "选择覆盖的单元格是 " + c.Row + ", " + c.Column + ", " + c.RowCount + ", " + c.ColumnCount;
            }
        }

        //Example below for GetSelections - FarPoint.Win.Spread.SheetView
        private void menuItem143_Click(object sender, System.EventArgs e)
        {
            fpSpread1.ActiveSheet.AddSelection(0, 0, 2, 2);
            fpSpread1.ActiveSheet.AddSelection(0, 3, 2, 2);
            DialogResult answer = MessageBox.Show("是否获得选择?", "GetSelection", MessageBoxButtons.YesNo);
            if (answer == DialogResult.Yes)
            {
                // Element 0 is the first selection in the list; earlier clicks that left
                // selections on the sheet change which range that is.
                FarPoint.Win.Spread.Model.CellRange[] c = fpSpread1.ActiveSheet.GetSelections();
                label1.Text = "选择覆盖的单元格是 " + c[0].Row + ", " + c[0].Column + ", " + c[0].RowCount + ", " + c[0].ColumnCount;
            }
        }

        /*
		 Example below for GetSpanCell - FarPoint.Win.Spread.SheetView
		 */private void menuItem144_Click(object sender, System.EventArgs e)
        {
            // Joins rows 0 to 1 and columns 0 to 1 into one span anchored at (0, 0).
            fpSpread1.ActiveSheet.AddSpanCell(0, 0, 2, 2);
            // Querying the anchor returns the whole span, so the label shows 0, 0, 2, 2.
            FarPoint.Win.Spread.Model.CellRange c = fpSpread1.ActiveSheet.GetSpanCell(0, 0);
            label1.Text = "Span覆盖了单元格 " + c.Row + ", " + c.Column + ", " + c.RowCount + ", " + c.ColumnCount;
        }

        /*
		 Example below for GetText - FarPoint.Win.Spread.SheetView
		 */private void menuItem145_Click(object sender, System.EventArgs e)
        {
            fpSpread1.ActiveSheet.SetText(0, 0, "FarPoint");
            // GetText returns the text set just above.
            label1.Text = "在第一个单元格的文字是 - " + fpSpread1.ActiveSheet.GetText(0, 0);
        }

        /*
		 Example below for GetUnboundValue - Farpoint.Win.Spread.SheetView
		 MSAccess Table Name is Patients
		 */private void menuItem146_Click(object sender, System.EventArgs e)
        {
            string dbPath = GetDBPath();
            // The provider name and the path from GetDBPath form the OLE DB connection string.
            string strConnectionString = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + dbPath;
            string queryString = "SELECT * FROM Patients";
            OleDbConnection oConnection = new OleDbConnection(strConnectionString);

            DataSet scoresDataSet = new DataSet();
            // The connection is handed to the adapter unopened; Fill opens and closes a closed
            // connection by itself.
            OleDbDataAdapter oApaterpayment = new OleDbDataAdapter(queryString, oConnection);

            // Turned off before binding, so the columns keep their widths instead of sizing to the
            // data.
            fpSpread1.ActiveSheet.DataAutoSizeColumns = false;

            fpSpread1.ActiveSheet.DataMember = "Patients";
            // Fill loads the query result into a table named Patients, the same name set as
            // DataMember above.
            oApaterpayment.Fill(scoresDataSet, "Patients");
            fpSpread1.ActiveSheet.DataSource = scoresDataSet;

            DialogResult answer = MessageBox.Show("是否获得非绑定单元格的值?", "GetUnboundValue", MessageBoxButtons.YesNo);
            if (answer == DialogResult.Yes)
            {
                // Add Unattached Data
                fpSpread1.ActiveSheet.AddUnboundRows(1, 2);
                fpSpread1.ActiveSheet.SetValue(2, 0, "Daly");
                fpSpread1.ActiveSheet.SetValue(2, 1, "John");
                // The number is stored as a string, as are the other fields of this row.
                fpSpread1.ActiveSheet.SetValue(2, 2, "111390");
                fpSpread1.ActiveSheet.SetValue(2, 3, "12 Courtney Place");
                // Reads cell (2, 2) of the unbound row, the value written just above.
                label1.Text = "未绑定单元格的值是 - " + fpSpread1.ActiveSheet.GetUnboundValue(2, 2);
            }
        }

        //Example below for IsAnyCellInColumnSelected - FarPoint.Win.Spread.SheetView
        private void menuItem147_Click(object sender, System.EventArgs e)
        {
            // Selects rows 0 to 3 and columns 0 to 3, so column 2 lies inside the block.
            fpSpread1.ActiveSheet.AddSelection(0, 0, 4, 4);
            bool s = fpSpread1.ActiveSheet.IsAnyCellInColumnSelected(2);
            label1.Text = "列 2 中是否有单元格的 Selected 为 " + s.ToString();
        }

        //Example below for IsAnyCellInRowSelected(2) - FarPoint.Win.Spread.SheetView
        private void menuItem148_Click(object sender, System.EventArgs e)
        {
            // Same 4 by 4 block as above; row 2 lies inside it.
            fpSpread1.ActiveSheet.AddSelection(0, 0, 4, 4);
            bool s = fpSpread1.ActiveSheet.IsAnyCellInRowSelected(2);
            label1.Text = "行 2 中是否有单元格的 Selected 为 " + s.ToString();
        }

        /*
		 Declare the code below - using System.IO;
		 using System.Data.OleDb;
		 Example below for IsColumnBound - FarPoint.Win.Spread.SheetView
		 MSAccess Table Name is Patients
		 */private void menuItem149_Click(object sender, System.EventArgs e)
        {
            string dbPath = GetDBPath();
            string strConnectionString = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + dbPath;
            string queryString = "SELECT * FROM Patients";
            OleDbConnection oConnection = new OleDbConnection(strConnectionString);

            DataSet scoresDataSet = new DataSet();
            OleDbDataAdapter oApaterpayment = new OleDbDataAdapter(queryString, oConnection);

            fpSpread1.ActiveSheet.DataAutoSizeColumns = false;

            fpSpread1.ActiveSheet.DataMember = "Patients";
            oApaterpayment.Fill(scoresDataSet, "Patients");
            fpSpread1.ActiveSheet.DataSource = scoresDataSet;

            DialogResult answer = MessageBox.Show("检查行和列是否绑定?", "IsColumn/RowBound", MessageBoxButtons.YesNo);
            if (answer == DialogResult.Yes)
            {
                // Add Unattached Data
                fpSpread1.ActiveSheet.AddUnboundRows(1, 2);
                fpSpread1.ActiveSheet.SetValue(2, 0, "Daly");
                fpSpread1.ActiveSheet.SetValue(2, 1, "John");
                fpSpread1.ActiveSheet.SetValue(2, 2, "111390");
                fpSpread1.ActiveSheet.SetValue(2, 3, "12 Courtney Place");
            }

            // The check runs either way, so on Yes row 1 is an inserted unbound row and on No it
            // is the second bound data row.
            MessageBox.Show("行 1 绑定为 " + fpSpread1.ActiveSheet.IsRowBound(1).ToString() + " - 列 1 绑定为 " + fpSpread1.ActiveSheet.IsColumnBound(1).ToString(), "IsColumn/RowBound", MessageBoxButtons.OK);
        }

        //Example below for IsRowExpanded - Farpoint.Win.Spread.SheetView
        private void menuItem150_Click(object sender, System.EventArgs e)
        {
            // Create DataSet and the Customers and City/State Tables.	
            DataSet ds = new DataSet();
            DataTable tCust = ds.Tables.Add("Customers");
            DataTable tCity;
            DataColumnCollection cCust = tCust.Columns;
            cCust.AddRange(new DataColumn[] { new DataColumn("LastName", typeof(string)), new DataColumn("FirstName", typeof(string)), new DataColumn("ID", typeof(int)) });

            // Add data to the Customers table
            DataRowCollection rCust = tCust.Rows;
            rCust.Add(new object[] { "Fielding", "William", 0 });
            rCust.Add(new object[] { "Williams", "Arthur", 1 });
            rCust.Add(new object[] { "Zuchini", "Theodore", 2 });

            // Add the City/State table (Note the Owner column in City/State)
            tCity = ds.Tables.Add("City/State");
            DataColumnCollection cCity = tCity.Columns;
            cCity.AddRange(new DataColumn[] { new DataColumn("City", typeof(string)), new DataColumn("Owner", typeof(int)), new DataColumn("State", typeof(string)) });

            // Add data to the City/State table			
            DataRowCollection rCity = tCity.Rows;
            rCity.Add(new object[] { "Atlanta", 0, "Georgia" });
            rCity.Add(new object[] { "Boston", 1, "Mass." });
            rCity.Add(new object[] { "Tampa", 2, "Fla." });

            // Add the relation
            ds.Relations.Add("City/State", tCust.Columns["ID"], tCity.Columns["Owner"]);
            fpSpread1.ActiveSheet.DataSource = ds;
            fpSpread1.ActiveSheet.DataMember = "Customers";
            fpSpread1.ActiveSheet.SetColumnWidth(2, 150);
            // Opens the second customer, whose ID is 1, before asking whether it is expanded.
            fpSpread1.ActiveSheet.ExpandRow(1, true);
            bool b = fpSpread1.ActiveSheet.IsRowExpanded(1);
            label1.Text = "IsRowExpanded(Row1) = " + b.ToString();
        }

        //Example below for IsSelected - FarPoint.Win.Spread.SheetView
        private void menuItem151_Click(object sender, System.EventArgs e)
        {
            fpSpread1.ActiveSheet.AddSelection(0, 0, 4, 4);
            // Cell (3, 3) is the bottom-right corner of the 4 by 4 selection at (0, 0).
            bool b = fpSpread1.ActiveSheet.IsSelected(3, 3);
            label1.Text = "单元格 3, 3 的Selected = " + b.ToString();
        }

        //Example below for OpenSpreadFile - Farpoint.Win.Spread.SheetView
        private void menuItem152_Click(object sender, System.EventArgs e)
        {
            // Set up the open file dialog
            OpenFileDialog OpenFileDialog1 = new OpenFileDialog();
            OpenFileDialog1.Filter = "SS6 文件 (*.ss6)|*.ss6";
            OpenFileDialog1.FilterIndex = 2;
            OpenFileDialog1.RestoreDirectory = true;
            OpenFileDialog1.InitialDirectory = Application.StartupPath;

            // Select file to open
            if (DialogResult.OK == OpenFileDialog1.ShowDialog())
            {
                // Open file
                string path = OpenFileDialog1.FileName;
                // Loads the chosen file into the active sheet.
                fpSpread1.ActiveSheet.OpenSpreadFile(path);
            }
        }

        //Example below for RaiseCellChanged - FarPoint.Win.Spread.SheetView
        /*
		Populate the CellChanged event in order for this example to work.
		*/private void menuItem154_Click(object sender, System.EventArgs e)
        {
            // Raises CellChanged for cell (0, 0) without changing its value; the handler below
            // then adds one line to listBox1.
            fpSpread1.ActiveSheet.RaiseCellChanged(0, 0);
        }

        private void sheetView1_CellChanged(object sender, FarPoint.Win.Spread.SheetViewEventArgs e)
        {
            // Each raised event adds one line, so repeated clicks build up entries until
            // Form1_Load clears them.
            listBox1.Items.Add("CellChanged 事件!!");
        }

        //Example below for RaiseCellChangedRange - FarPoint.Win.Spread.SheetView
        /*
		Populate the CellChanged event in order for this example to work.
		*/
        private void menuItem155_Click(object sender, System.EventArgs e)
        {
            // The range form takes a start cell and a size: rows 0 to 1 and columns 0 to 1.
            fpSpread1.ActiveSheet.RaiseCellChanged(0, 0, 2, 2);
        }

        //Example below for RaisePropertyChanged - Farpoint.Win.Spread.SheetView
        private void menuItem156_Click(object sender, System.EventArgs e)
        {
            // Changes the back color of the first alternating-row style, then reports the change
            // by property name, which raises PropertyChanged.
            fpSpread1.ActiveSheet.AlternatingRows[0].BackColor = Color.LightBlue;
            fpSpread1.ActiveSheet.RaisePropertyChanged("AlternatingRows");
        }

        private void sheetView1_PropertyChanged(object sender, FarPoint.Win.Spread.SheetViewPropertyChangeEventArgs e)
        {
            // Runs for each PropertyChanged event the sheet raises, including the one raised
            // explicitly by the handler above.
            label1.Text = "PropertyChanged 事件!!";
        }

        private void Form1_Load(object sender, System.EventArgs e)
        {
            // Empties both output controls when the form loads.
            label1.Text = "";
            listBox1.Items.Clear();
        }

        // Example below for RemoveColumns and RemoveRows - Farpoint.Win.Spread.SheetView
        private void menuItem157_Click(object sender, System.EventArgs e)
        {
            // Removes 498 columns starting at index 2, so on a sheet of 500 columns only columns 0
            // and 1 are left; rows are reduced the same way.
            fpSpread1.ActiveSheet.RemoveColumns(2, 498);
            fpSpread1.ActiveSheet.RemoveRows(2, 498);
        }

        //Example below for RemoveCustomFunction - Farpoint.Win.Spread.SheetView
        private void menuItem158_Click(object sender, System.EventArgs e)
        {
            // Create the new custom Function
            fpSpread1.ActiveSheet.AddCustomFunction(new CubeFunctionInfo());
            // The formula is set after the function is added, so CUBE can be resolved when it is
            // parsed.
            fpSpread1.ActiveSheet.SetFormula(1, 1, "CUBE(4)");

            DialogResult answer = MessageBox.Show("是否移除自定义函数?", "RemoveCustomFunction", MessageBoxButtons.YesNo);
            if (answer == DialogResult.Yes)
            {
                // Remove the function
                fpSpread1.ActiveSheet.RemoveCustomFunction("CUBE");
                // Recalculation re-evaluates the CUBE(4) cell after the function is gone.
                fpSpread1.ActiveSheet.RecalculateAll();
            }
        }

        //Example below for RemoveCustomName - Farpoint.Win.Spread.SheetView
        private void menuItem159_Click(object sender, System.EventArgs e)
        {
            // A1 gets 20 and A2 gets 100 before the name that sums them is defined.
            fpSpread1.ActiveSheet.SetValue(0, 0, 20);
            fpSpread1.ActiveSheet.SetValue(1, 0, 100);
            fpSpread1.ActiveSheet.AddCustomName("Alpha", "Sum(A1,A2)", 1, 1);
            fpSpread1.ActiveSheet.SetFormula(1, 1, "Alpha");

            DialogResult answer = MessageBox.Show("你想移除这个定制的名字吗？", "RemoveCustomName", MessageBoxButtons.YesNo);
            if (answer == DialogResult.Yes)
            {
                fpSpread1.ActiveSheet.RemoveCustomName("Alpha");
                // Recalculation re-evaluates the cell that used Alpha after the name is removed.
                fpSpread1.ActiveSheet.RecalculateAll();
            }
        }

        //Example below for RemoveSelection and RemoveSpanCell - FarPoint.Win.Spread.SheetView
        private void menuItem160_Click(object sender, System.EventArgs e)
        {
            fpSpread1.ActiveSheet.AddSpanCell(0, 0, 2, 2);
            // The selection covers rows 2 to 3, below the span in rows 0 to 1, so the two do not
            // overlap.
            fpSpread1.ActiveSheet.AddSelection(2, 0, 2, 2);

            DialogResult answer = MessageBox.Show("是否移除选择和跨域单元格?", "RemoveSelection/SpanCell", MessageBoxButtons.YesNo);
            if (answer == DialogResult.Yes)
            {
                // The arguments match the AddSelection call, and the span is removed through its
                // anchor cell (0, 0).
                fpSpread1.ActiveSheet.RemoveSelection(2, 0, 2, 2);
                fpSpread1.ActiveSheet.RemoveSpanCell(0, 0);
            }
        }

        private void menuItem161_Click(object sender, System.EventArgs e)
        {
        }

        //Example below for SetActiveCell - Farpoint.Win.Spread.SheetView
        /*
		 Populate the ActiveCellChanged event in order for this example to work.
		 */private void menuItem162_Click(object sender, System.EventArgs e)
        {
            // Moves the active cell to row 4, column 4.
            fpSpread1.ActiveSheet.SetActiveCell(4, 4);
        }

        //Example below for SetClipSpecial - Farpoint.Win.Spread.SheetView
        private void menuItem163_Click(object sender, System.EventArgs e)
        {
            // The cell gets a value before its content is handled with the All paste option.
            fpSpread1.ActiveSheet.SetValue(0, 0, "SetClipSpecial");
            CellInfoRange cellInfo = new CellInfoRange(0, 0);
            // Start cell (0, 0) with a row and column count of zero, together with the
            // CellInfoRange built from (0, 0).
            fpSpread1.ActiveSheet.SetClipSpecial(0, 0, 0, 0, cellInfo, ClipboardPasteOptions.All);
        }

        //Example below for SetColumnAllowAutoSort - FarPoint.Win.Spread.SheetView
        private void menuItem164_Click(object sender, System.EventArgs e)
        {
            Random r = new Random();
            // The loop bound is inclusive, so 201 rows, 0 to 200, are filled.
            for (int i = 0; i <= 200; i++)
            {
                // r.Next() gives a non-negative int, stored as text, so sorting compares strings:
                // "100" sorts before "99".
                fpSpread1.ActiveSheet.SetValue(i, 0, r.Next().ToString());
            }

            fpSpread1.ActiveSheet.SetColumnAllowAutoSort(0, true);
            bool b = fpSpread1.ActiveSheet.GetColumnAllowAutoSort(0);
            label1.Text = "GetColumnAllowAutoSort = " + b.ToString() + " - 点击列头排序";
        }

        //Example below for SetColumnAllowAutoSort - FarPoint.Win.Spread.SheetView
        private void menuItem165_Click(object sender, System.EventArgs e)
        {
            Random r = new Random();
            for (int i = 0; i <= 200; i++)
            {
                for (int j = 0; j <= 3; j++)
                {
                    fpSpread1.ActiveSheet.SetValue(i, j, r.Next().ToString());
                }
            }

            // The overload takes a start column and a count, so columns 0 to 3 can be sorted,
            // matching the four columns filled above.
            fpSpread1.ActiveSheet.SetColumnAllowAutoSort(0, 4, true);
            // Only column 0 is read back, as a sample of the range.
            bool b = fpSpread1.ActiveSheet.GetColumnAllowAutoSort(0);
            label1.Text = "GetColumnAllowAutoSort = " + b.ToString() + " - Click on the column headers to sort.";
        }

        //Example below for SetColumnPageBreak - FarPoint.Win.Spread.SheetView
        private void menuItem166_Click(object sender, System.EventArgs e)
        {
            // Sets a page break at column 1 and reads the setting back.
            fpSpread1.ActiveSheet.SetColumnPageBreak(1, true);
            bool b = fpSpread1.ActiveSheet.GetColumnPageBreak(1);
            label1.Text = "Is there a page break for column 1 = " + b.ToString();
        }

        //Example below for SetColumnShowSortIndicator - FarPoint.Win.Spread.SheetView
        private void menuItem167_Click(object sender, System.EventArgs e)
        {
            Random r = new Random();
            for (int i = 0; i <= 200; i++)
            {
                fpSpread1.ActiveSheet.SetValue(i, 0, r.Next().ToString());
            }

            // The first sort runs with the indicator hidden, so the header shows no sort arrow.
            fpSpread1.ActiveSheet.SetColumnShowSortIndicator(0, false);
            fpSpread1.ActiveSheet.AutoSortColumn(0);
            DialogResult answer = MessageBox.Show("是否显示排序指示符?", "GetColumnShowSortIndicator", MessageBoxButtons.YesNo);
            if (answer == DialogResult.Yes)
            {
                // On Yes the indicator is switched on and the column is sorted again, so the arrow
                // appears.
                fpSpread1.ActiveSheet.SetColumnShowSortIndicator(0, true);
                fpSpread1.ActiveSheet.AutoSortColumn(0);
                bool b = fpSpread1.ActiveSheet.GetColumnShowSortIndicator(0);
                label1.Text = "列0的 GetColumnShowSortIndicator =  " + b.ToString();
            }
        }
    }
}
