/*
 * Menu click handlers each exercise one feature of the fpSpread1 control's active sheet: random
 * fill and auto-sorting, row and column sizing, page breaks, tags, the active cell and selections,
 * frozen panes, header and corner grid lines, clipboard cut and paste, and binding to a DataSet
 * loaded over OLE DB or built in memory with a parent-child relation. The handlers share no state
 * except the sheet and label1, so each click works on whatever earlier clicks left there and
 * reports its result in label1. A ChildViewCreated handler reports on child views that the
 * relation binding opens, and two nested FunctionInfo classes define one-argument calc-engine
 * functions.
 */
using System;
using System.Drawing;
using System.Collections;
using System.Data;
using System.Windows.Forms;
using System.Data.OleDb;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace examplesCSharp
{
    public partial class SViewForm : Form
    {

        private void menuItem168_Click(object sender, System.EventArgs e)
        {
            Random ran = new Random();
            int i;
            int j;
            // Both bounds are inclusive, so this fills 201 rows (0 to 200) by 4 columns (0 to 3).
            for (i = 0; i <= 200; i++)
            {
                for (j = 0; j <= 3; j++)
                {
                    // Values are stored as strings, not numbers.
                    fpSpread1.ActiveSheet.SetValue(i, j,  ran.Next().ToString());
                }
            }            
            // The arguments are a start column and a count, so 0 and 4 hide the indicator on
            // columns 0 through 3, the same columns the loop filled.
            fpSpread1.ActiveSheet.SetColumnShowSortIndicator(0, 4, false);
            fpSpread1.ActiveSheet.AutoSortColumn(0);

            DialogResult result;
            result = MessageBox.Show("是否显示排序指示符?","SetColumnShowSortIndicator", MessageBoxButtons.YesNo);
            if(result == DialogResult.Yes) 
            { 
                // Indicators are switched on before the sorts below, so the sorts can show them.
                fpSpread1.ActiveSheet.SetColumnShowSortIndicator(0, 4, true);
                // Each call re-sorts the rows by one column, so after the four calls column 3 is
                // the last sort key applied.
                fpSpread1.ActiveSheet.AutoSortColumn(0);
                fpSpread1.ActiveSheet.AutoSortColumn(1);
                fpSpread1.ActiveSheet.AutoSortColumn(2);
                fpSpread1.ActiveSheet.AutoSortColumn(3);
                bool val = fpSpread1.ActiveSheet.GetColumnShowSortIndicator(0);
                label1.Text = "列0的 GetColumnShowSortIndicator =  " + val.ToString();
            }
        
        }

        private void menuItem169_Click(object sender, System.EventArgs e)
        {
            // The arguments are a start column, a count and a width, so columns 0 and 1 become 80
            // wide.
            fpSpread1.ActiveSheet.SetMultipleColumnWidths(0, 2, 80);
        }

        private void menuItem170_Click(object sender, System.EventArgs e)
        {
            // The arguments are a start row, a count and a height, so rows 0 and 1 become 80 high.
            fpSpread1.ActiveSheet.SetMultipleRowHeights(0, 2, 80);
        }

        private void menuItem171_Click(object sender, System.EventArgs e)
        {
            fpSpread1.ActiveSheet.SetRowPageBreak(0, true);
            // Reading the flag back right after setting it shows true in the label.
            bool val = fpSpread1.ActiveSheet.GetRowPageBreak(0);
            label1.Text = "Is there a page break set for row 0 = " + val.ToString();
        }

        private void menuItem172_Click(object sender, System.EventArgs e)
        {
            // The tag is attached to cell (0, 0), and GetTag reads it from the same cell.
            fpSpread1.ActiveSheet.SetTag(0, 0, "AppTag");
            label1.Text = "工作簿的Tag是 " + fpSpread1.ActiveSheet.GetTag(0, 0) ;
        }
    
        private void menuItem50_Click(object sender, System.EventArgs e)
        {
            // A single key: column index 0 of the sorted range, ascending, compared with
            // Comparer.Default.
            SortInfo[] Info = new SortInfo[1];
            Info [0]  = new SortInfo(0, true, Comparer.Default);

            fpSpread1.ActiveSheet.SetValue(0, 0, "C");
            fpSpread1.ActiveSheet.SetValue(1, 0, "A");
            fpSpread1.ActiveSheet.SetValue(2, 0, "E");
            fpSpread1.ActiveSheet.SetValue(3, 0, "B");
            fpSpread1.ActiveSheet.SetValue(0, 1, "3");
            fpSpread1.ActiveSheet.SetValue(1, 1, "5");
            fpSpread1.ActiveSheet.SetValue(2, 1, "1");
            fpSpread1.ActiveSheet.SetValue(3, 1, "2");
            // The range starts at (0, 0) and spans 4 rows by 2 columns, and true sorts by rows.
            // The rows move as whole units, so C-3, A-5, E-1, B-2 become A-5, B-2, C-3, E-1.
            fpSpread1.ActiveSheet.SortRange(0, 0, 4, 2, true, Info );
        }

        private void menuItem173_Click(object sender, System.EventArgs e)
        {
            fpSpread1.ActiveSheet.SetActiveCell(2, 2);
            // ActiveCell is a cell object, so the label gets its string form, not a row and column
            // pair.
            label1.Text = "The active cell is located at " + fpSpread1.ActiveSheet.ActiveCell;
        }

        private void menuItem174_Click(object sender, System.EventArgs e)
        {
            fpSpread1.ActiveSheet.SetActiveCell(2, 2);
            // After SetActiveCell(2, 2), both indexes read back as 2.
            label1.Text = "激活列是 " + fpSpread1.ActiveSheet.ActiveColumnIndex + " 和激活行是 " + fpSpread1.ActiveSheet.ActiveRowIndex;
        }

        private void menuItem175_Click(object sender, System.EventArgs e)
        {
             // The database path comes from GetDBPath and is joined directly into the Jet OLE DB
             // connection string.
             string appPath = GetDBPath();        
             string myConnString = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + appPath;
             string SQL = "SELECT * FROM Patients";      
             OleDbConnection myConnection1 = new OleDbConnection(myConnString);
             DataSet myDataSet = new DataSet();     
             OleDbDataAdapter myAdapter1 = new OleDbDataAdapter(SQL, myConnection1);
             // DataMember names the table that Fill creates below, so the binding picks the
             // Patients table out of the DataSet.
             fpSpread1.ActiveSheet.DataMember = "Patients";
            // The connection is never opened here; Fill opens it and closes it again when it finds
            // it closed.
            myAdapter1.Fill(myDataSet, "Patients");     
             fpSpread1.ActiveSheet.DataSource = myDataSet;
             fpSpread1.ActiveSheet.DataAutoHeadings = true;
             fpSpread1.ActiveSheet.AutoGenerateColumns = true;
    
        }

        private void menuItem176_Click(object sender, System.EventArgs e)
        {
            Random ran = new Random();
            // 51 rows by 4 columns, each value drawn from 1 to 199, because the upper bound of
            // Random.Next is exclusive.
            for (int i = 0; i <= 50; i++)
            {
                for (int j = 0; j <= 3; j++)
                {
                    fpSpread1.ActiveSheet.SetValue(i, j, ran.Next(1, 200).ToString());
                }
            }

            // Sorts by column 0 using only the column index.
            fpSpread1.ActiveSheet.AutoSortColumn(0);
        }

        private void menuItem177_Click(object sender, System.EventArgs e)
        {
            Random ran = new Random();
            for (int i = 0; i <= 50; i++)
            {
                for (int j = 0; j <= 3; j++)
                {
                    fpSpread1.ActiveSheet.SetValue(i, j, ran.Next(1, 200).ToString());
                }
            }

            // The second argument requests ascending order.
            fpSpread1.ActiveSheet.AutoSortColumn(0, true);
        }

        private void menuItem178_Click(object sender, System.EventArgs e)
        {
            Random ran = new Random();
            for (int i = 0; i <= 50; i++)
            {
                for (int j = 0; j <= 3; j++)
                {
                    fpSpread1.ActiveSheet.SetValue(i, j, ran.Next(1, 200).ToString());
                }
            }

            // Ascending, with the third argument turning off the sort indicator for this sort.
            fpSpread1.ActiveSheet.AutoSortColumn(0, true, false);
        }

        private void menuItem179_Click(object sender, System.EventArgs e)
        {
            Random ran = new Random();
            int i, j;
            // Both bit arrays hold five entries, all true, one for each column index 0 through 4,
            // although data fills only columns 0 through 3.
            BitArray vis = new BitArray(5, true);
            BitArray desc = new BitArray(5, true);

            SheetView.SaveAutoSortColumns saveAutoSortColumns = new SheetView.SaveAutoSortColumns(vis, desc);
           for (i = 0; i <= 50; i++)
            {
                for (j = 0; j <= 3; j++)
                {
                    fpSpread1.ActiveSheet.SetValue(i, j, ran.Next(1, 200).ToString());
                }
            }
           
           // Assigning the saved settings applies them to the sheet after the data is filled.
           fpSpread1.ActiveSheet.AutoSortColumns = saveAutoSortColumns;
          
        }

        private void menuItem180_Click(object sender, System.EventArgs e)
        {
            Random ran = new Random();
              int i, j;
          
            for (i = 0; i <= 50; i++)
            {
                for (j = 0; j <= 3; j++)
                {
                     fpSpread1.ActiveSheet.SetValue(i, j, ran.Next(1, 200).ToString());
                }
            }

           
            fpSpread1.ActiveSheet.AutoSortColumn(0, true, false);

            // ColumnAutoSorted reports the last column auto-sorted, which is 0 after the call
            // above.
            int index = fpSpread1.ActiveSheet.ColumnAutoSorted;
            label1.Text = "自动排序的最后一列是 " + index;
        }

        private void menuItem181_Click(object sender, System.EventArgs e)
        {
            Random ran = new Random();
            for (int i = 0; i <= 50; i++)
            {
                for (int j = 0; j <= 3; j++)
                {
                    fpSpread1.ActiveSheet.SetValue(i, j, ran.Next(1, 200).ToString());
                }
            }
           
            // Columns 0 to 2 get an ascending indicator and allow auto-sort; column 3 keeps its
            // defaults.
            fpSpread1.ActiveSheet.Columns[0].SortIndicator = SortIndicator.Ascending;
            fpSpread1.ActiveSheet.Columns[0].AllowAutoSort = true;
            fpSpread1.ActiveSheet.Columns[1].SortIndicator = SortIndicator.Ascending;
            fpSpread1.ActiveSheet.Columns[1].AllowAutoSort = true;
            fpSpread1.ActiveSheet.Columns[2].SortIndicator = SortIndicator.Ascending;
            fpSpread1.ActiveSheet.Columns[2].AllowAutoSort = true; 
                // set the number of column header rows to 3
            fpSpread1.ActiveSheet.ColumnHeaderRowCount = 3;
            // With three header rows, index 1 is the middle row. The row count is set first, so
            // that row exists when the index is assigned.
            fpSpread1.ActiveSheet.ColumnHeaderAutoSortIndex = 1;   
        }

        private void menuItem182_Click(object sender, System.EventArgs e)
        {
            fpSpread1.ActiveSheet.ColumnHeaderRowCount = 3;
            // Header rows are set to three first, so the blue flat lines are drawn between several
            // header rows as well as between columns.
            fpSpread1.ActiveSheet.ColumnHeaderHorizontalGridLine = new GridLine(GridLineType.Flat, Color.Blue );
            fpSpread1.ActiveSheet.ColumnHeaderVerticalGridLine =  new GridLine(GridLineType.Flat, Color.Blue );
        }

        private void menuItem183_Click(object sender, System.EventArgs e)
        {
            // Ten rows and ten columns stay in place while the rest of the sheet scrolls.
            fpSpread1.ActiveSheet.FrozenColumnCount = 10;
            fpSpread1.ActiveSheet.FrozenRowCount = 10;
        }

        private void menuItem184_Click(object sender, System.EventArgs e)
        {
            // The arguments are a row, a column, a row count and a column count, so this selects
            // the block from (0, 0) to (2, 2).
            fpSpread1.ActiveSheet.AddSelection(0, 0, 3, 3);
            bool val = fpSpread1.ActiveSheet.IsBlockSelected;
            label1.Text = "IsBlockSelected for the sheet = " + val.ToString();
        }

        private void menuItem185_Click(object sender, System.EventArgs e)
        {
            Random ran = new Random();
            int i, j;
            // The variable i serves as the column counter here and then holds the result below.
            for (int w = 0; w <= 50; w++)
            {
                for (i = 0; i <= 3; i++)
                {
                    fpSpread1.ActiveSheet.SetValue(w, i,  ran.Next(1, 200).ToString());
                }
            }
            
            // With data in rows 0 to 50 and columns 0 to 3 of an otherwise empty sheet, these give
            // 4 and 51.
            i = fpSpread1.ActiveSheet.NonEmptyColumnCount;
            j = fpSpread1.ActiveSheet.NonEmptyRowCount;
            label1.Text = "第一个非空列的数值是 " + i + " 和第一个非空行的数值是 " + j;
              
            
        }

        private void menuItem186_Click(object sender, System.EventArgs e)
        {
            DataSet dataBinderData;
            dataBinderData = new DataSet();
            
            //
            // Create data items
            //

            //
            // Usage: dds.Tables.Add
            //
            DataTable customers = dataBinderData.Tables.Add("Customers");

            //
            // Usage: customers.Columns.AddRange
            //
            DataColumnCollection customersColumns = customers.Columns;
            customersColumns.AddRange(new DataColumn[] 
                                                 { 
                                                   new DataColumn("LastName", typeof(string)), 
                                                   new DataColumn("FirstName", typeof(string)), 
                                                   new DataColumn("ID", typeof(int)) 
                                                 });

            //
            // Usage: customerRows.Add
            //
            DataRowCollection customersRows = customers.Rows;
            customersRows.Add(new object[] { "Fielding", "William", 0 });
            customersRows.Add(new object[] { "Williams", "Arthur", 1 });
            customersRows.Add(new object[] { "Zuchini", "Theodore", 2 });

            // The table name contains a slash, and the relation below reuses the same name.
            DataTable addresses = dataBinderData.Tables.Add("City/State");

            DataColumnCollection adressesColumns = addresses.Columns;
            adressesColumns.AddRange(new DataColumn[] 
                                               { 
                                                 new DataColumn("City", typeof(string)), 
                                                 new DataColumn("Owner", typeof(int)), 
                                                 new DataColumn("State", typeof(String))
                                               });

            DataRowCollection addressesRows = addresses.Rows;
            addressesRows.Add(new object[] { "Atlanta", 0, "Georgia" });
            addressesRows.Add(new object[] { "Boston", 1, "Mass." });
            addressesRows.Add(new object[] { "Tampa", 2, "Fla." });

            //
            // Relate DataTables 
            //
            // Usage dataBinderData.Relations.Add
            //
            dataBinderData.Relations.Add("City/State", 
                                         customers.Columns["ID"], 
                          addresses.Columns["Owner"]);

            //
            // Bind spread to data
            //
            fpSpread1.ActiveSheet.DataSource = dataBinderData;
            // Binding to Customers makes it the parent sheet, and the relation supplies the child
            // rows that can be expanded under each customer.
            fpSpread1.ActiveSheet.DataMember = "Customers";

            // Column 2 holds ID.
            fpSpread1.ActiveSheet.SetColumnWidth(2, 150);
            // Expands row 1 (Williams, ID 1) to show its child row, Boston; this is what raises
            // ChildViewCreated.
            fpSpread1.ActiveSheet.ExpandRow(1, true);
        }

        private void menuItem187_Click(object sender, System.EventArgs e)
        {
            // Builds, relates and binds the same two tables as menuItem186_Click, step for step.
            DataSet dataBinderData;
            dataBinderData = new DataSet();

            //
            // Create data items
            //

            //
            // Usage: dds.Tables.Add
            //
            DataTable customers = dataBinderData.Tables.Add("Customers");
            //
            // Usage: customers.Columns.AddRange
            //
            DataColumnCollection customersColumns = customers.Columns;
            customersColumns.AddRange(new DataColumn[] 
                                                 { 
                                                   new DataColumn("LastName", typeof(string)), 
                                                   new DataColumn("FirstName", typeof(string)), 
                                                   new DataColumn("ID", typeof(int)) 
                                                 });

            //
            // Usage: customerRows.Add
            //
            DataRowCollection customersRows = customers.Rows;
            customersRows.Add(new object[] { "Fielding", "William", 0 });
            customersRows.Add(new object[] { "Williams", "Arthur", 1 });
            customersRows.Add(new object[] { "Zuchini", "Theodore", 2 });

            DataTable addresses = dataBinderData.Tables.Add("City/State");

            DataColumnCollection adressesColumns = addresses.Columns;
            adressesColumns.AddRange(new DataColumn[] 
                                               { 
                                                 new DataColumn("City", typeof(string)), 
                                                 new DataColumn("Owner", typeof(int)), 
                                                 new DataColumn("State", typeof(String))
                                               });

            DataRowCollection addressesRows = addresses.Rows;
            addressesRows.Add(new object[] { "Atlanta", 0, "Georgia" });
            addressesRows.Add(new object[] { "Boston", 1, "Mass." });
            addressesRows.Add(new object[] { "Tampa", 2, "Fla." });

            //
            // Relate DataTables 
            //
            // Usage dataBinderData.Relations.Add
            //
            dataBinderData.Relations.Add("City/State", 
                                         customers.Columns["ID"], 
                                         addresses.Columns["Owner"]);

            //
            // Bind spread to data
            //
            fpSpread1.ActiveSheet.DataSource = dataBinderData;
            fpSpread1.ActiveSheet.DataMember = "Customers";

            fpSpread1.ActiveSheet.SetColumnWidth(2, 150);
            // As in menuItem186_Click, row 1 opens with its related address row.
            fpSpread1.ActiveSheet.ExpandRow(1, true);
        }

        private void menuItem188_Click(object sender, System.EventArgs e)
        {
            // A lowered grid line drawn with three shades of blue, reused for both directions
            // below.
            GridLine borderStyle = new GridLine(GridLineType.Lowered, Color.LightBlue, Color.Blue, Color.DarkBlue );
            // set the number of columns in the row header
            fpSpread1.ActiveSheet.RowHeaderColumnCount = 4;
            // set gridlines around each cell in the row header
            fpSpread1.ActiveSheet.RowHeaderHorizontalGridLine  = borderStyle;
            // set the vertical grid line to show in the row header
            fpSpread1.ActiveSheet.RowHeaderVerticalGridLine = borderStyle;
        }

        private void menuItem189_Click(object sender, System.EventArgs e)
        {  
            // The colors set below take effect only because the style is SelectionColors.
            fpSpread1.ActiveSheet.SelectionStyle = SelectionStyles.SelectionColors ;
            fpSpread1.ActiveSheet.SelectionPolicy = SelectionPolicy.Range ;
            // The two blocks are rows 0 to 1 and rows 3 to 4, both in columns 0 and 1, with row 2
            // left between them.
            fpSpread1.ActiveSheet.AddSelection(0, 0, 2 ,2);
            fpSpread1.ActiveSheet.AddSelection(3, 0, 2,2);
            fpSpread1.ActiveSheet.SelectionBackColor = Color.Red;
            fpSpread1.ActiveSheet.SelectionForeColor = Color.DarkBlue;
        }

        private void menuItem190_Click(object sender, System.EventArgs e)
        {  
            fpSpread1.ActiveSheet.SelectionStyle = SelectionStyles.SelectionColors ;
            fpSpread1.ActiveSheet.SelectionPolicy = SelectionPolicy.Range ;
            // The only difference from menuItem189_Click is that selection is made cell by cell.
            fpSpread1.ActiveSheet.SelectionUnit = SelectionUnit.Cell ;
            fpSpread1.ActiveSheet.AddSelection(0, 0, 2, 2);
            fpSpread1.ActiveSheet.AddSelection(3, 0, 2, 2);
            fpSpread1.ActiveSheet.SelectionBackColor = Color.Red;
            fpSpread1.ActiveSheet.SelectionForeColor = Color.DarkBlue;
        }

        private void menuItem191_Click(object sender, System.EventArgs e)
        {            
             // The same lowered three-color line as in menuItem188_Click, here applied to the
             // sheet corner cell.
             GridLine borderStyle = new GridLine (GridLineType.Lowered, Color.LightBlue, Color.Blue, Color.DarkBlue );
            // set gridlines around the corner cell
            fpSpread1.ActiveSheet.SheetCornerHorizontalGridLine = borderStyle;
            // set the vertical gridline to show around the corner cell
            fpSpread1.ActiveSheet.SheetCornerVerticalGridLine = borderStyle;
        }

        /// <summary>
        /// Runs when a child view opens. After menuItem186_Click expands row 1, the label reports
        /// the relation City/State and parent row 1.
        /// </summary>
        private void fpSpread1_ChildViewCreated_1(object sender, FarPoint.Win.Spread.ChildViewCreatedEventArgs e)
        {
            string name = e.SheetView.ParentRelationName;
            int num = e.SheetView.ParentRowIndex;
            label1.Text = "父关系的名字是 " + name + " 和 the parent row index is " + num.ToString();
        }

        private void menuItem192_Click(object sender, System.EventArgs e)
        {
            Random ran = new Random();
            int j, k;
            for (j = 0; j <= 3; j++)
            {
                for (k = 0; k <= 3; k++)
                {
                    // Unlike the other fills, these are integers, not strings. Subtracting 100000
                    // from Random.Next makes negative values possible.
                    fpSpread1.ActiveSheet.SetValue(j, k,(ran.Next() - 100000));
                }
            }
            DialogResult result;
            result = MessageBox.Show("是否剪切数据到剪贴板?", "ClipboardCut", MessageBoxButtons.YesNo);
            if (result == DialogResult.Yes)
            {
                // Cuts the 3 by 3 block at rows 0 to 2 and columns 0 to 2.
                fpSpread1.ActiveSheet.AddSelection(0, 0, 3, 3);
                fpSpread1.ActiveSheet.ClipboardCut();
            }

               result = MessageBox.Show("是否从剪贴板中粘贴数据? 选择‘是’将会先清除数据", "ClipboardCut", MessageBoxButtons.YesNo);
            if (result == DialogResult.Yes)
            {
                // The range runs from (0, 0) to (5, 5), so all 36 cells lose their text, including
                // the 4 by 4 block the loop filled.
                fpSpread1.ActiveSheet.Cells[0, 0, 5, 5].Text = "" ;
            }

            result = MessageBox.Show("准备粘贴!!", "ClipboardPaste", MessageBoxButtons.YesNo);

            if (result == DialogResult.Yes)
            {
                // Pastes whatever the clipboard holds with all paste options, whether or not the
                // cut above ran.
                fpSpread1.ActiveSheet.ClipboardPaste(ClipboardPasteOptions.All);

            }
        }

         
        public class CubeFunctionInfo : FarPoint.CalcEngine.FunctionInfo
            {
            public override string Name
            {
            get {return "CUBE";}
            }

            public override int MinArgs
             {
            get {return 1;}
            }

            public override int MaxArgs
            {
            get {return 1;}
            }

            /// <summary>
            /// MinArgs and MaxArgs are both 1, so args always holds exactly one element here.
            /// </summary>
            public override object Evaluate(object[] args)
            {
            double d = FarPoint.CalcEngine.CalcConvert.ToDouble(args[0]);
            return d * d * d;
            }
            }
            

           
            /// <summary>
            /// Calc-engine function named MULTI that takes exactly one argument and returns its
            /// square; an input of 3 gives 9.
            /// </summary>
            public class MultiFunc : FarPoint.CalcEngine.FunctionInfo
            {
            public override string Name 
            {
            get { return "MULTI"; }
            }

            public override int MinArgs 
            {
            get { return 1; }
            }

            public override int MaxArgs
            {
            get { return 1; }
            }

            public override object Evaluate(object[] args)
            {
            // The same conversion as in CUBE, but the value is multiplied only twice.
            double d1 = FarPoint.CalcEngine.CalcConvert.ToDouble(args[0]);
            return d1 * d1;
            }
            }


        
       
    }
}
