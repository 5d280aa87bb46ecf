/*
 * Click handlers that each exercise one feature of the spreadsheet control's active sheet: data
 * binding, selections, styles, sorting, formulas, custom functions and names, clipboard, merging
 * and column or row settings. They all act on the shared fpSpread1.ActiveSheet and report through
 * listBox1 and label1, so whatever one handler writes stays in place for the next; only
 * menuItem100 resets the control and clears both outputs. Several handlers build a step and then
 * ask a yes/no question before a second step. The CUBE and MULTI formulas depend on the
 * CubeFunctionInfo and MultiFunc classes nested in this form.
 */
using System;

using System.Drawing;
using System.Collections;
using System.Windows.Forms;
using System.Data;
using System.Data.OleDb;

using FarPoint.Win.Spread;
using FarPoint.Win.Spread.Model;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Design;
using FarPoint.CalcEngine;

namespace examplesCSharp
{
	public partial class SViewForm : System.Windows.Forms.Form
	{
		private void menuItem86_Click(object sender, System.EventArgs e)
		{
			// The data set holds two tables joined by a relation from Customers.ID to
			// City/State.Owner. Each customer ID (0, 1, 2) matches exactly one city row, so each
			// expanded customer shows one child row.
			DataSet myData = new DataSet();

			DataTable tbCustomers = myData.Tables.Add( "Customers" );
			tbCustomers.Columns.AddRange( new DataColumn[]{
															  new DataColumn( "LastName", typeof( System.String ) ),
															  new DataColumn( "FirstName", typeof( System.String ) ),
															  new DataColumn( "ID", typeof( System.Int32 ) ) } );
			tbCustomers.Rows.Add( new object[] { "Fielding",	"William",		0 } );
			tbCustomers.Rows.Add( new object[] { "Williams",	"Arthur",		1 } );
			tbCustomers.Rows.Add( new object[] { "Zuchini",		"Theodore",		2 } );

			DataTable tbCityState  = myData.Tables.Add( "City/State" );
			tbCityState.Columns.AddRange( new DataColumn[]{
															  new DataColumn( "City", typeof( System.String ) ),
															  new DataColumn( "Owner", typeof( System.Int32 ) ),
															  new DataColumn( "State", typeof( System.String ) ) } );
			tbCityState.Rows.Add( new object[] { "Atlanta", 0, "Georgia" } );
			tbCityState.Rows.Add( new object[] { "Boston",	1, "Mass." } );
			tbCityState.Rows.Add( new object[] { "Tampa",		2, "Fla." } );
            
			myData.Relations.Add( "City/State", 
				tbCustomers.Columns[ "ID" ], 
				tbCityState.Columns[ "Owner" ] ) ;
			// DataMember selects the Customers table as the parent level. The related City/State
			// rows appear as child views under each customer row.
			fpSpread1.ActiveSheet.DataSource = myData;
			fpSpread1.ActiveSheet.DataMember = "Customers";
			// Column 2 is ID, because AddRange keeps the listed order.
			fpSpread1.ActiveSheet.SetColumnWidth(2, 150);

			// Row 1 is the second customer, Williams (ID 1). The row is expanded before
			// GetChildView so that its child view exists.
			fpSpread1.ActiveSheet.ExpandRow(1, true);

			// The arguments are the parent row 1 and relation index 0. Index 0 is the only
			// relation in the data set.
			SheetView scc =  fpSpread1.ActiveSheet.GetChildView(1, 0);
			listBox1.Items.Add(scc.SheetName.ToString());
			listBox1.Items.Add(scc.Parent.ToString());
		}

		private void menuItem87_Click(object sender, System.EventArgs e)
		{
		
		}

		private void menuItem88_Click(object sender, System.EventArgs e)
		{
			// With protection off, locked cells on this sheet can be edited.
			fpSpread1.ActiveSheet.Protect = false;
		}

		private void menuItem89_Click(object sender, System.EventArgs e)
		{
			fpSpread1.ActiveSheet.Iteration = true;
			// SetValue uses zero-based indexes, so this is R1C2 in the formulas below. That is the
			// cell holding 20.
			fpSpread1.ActiveSheet.SetValue(0,1,20);
			fpSpread1.ActiveSheet.MaximumIterations = 5;
			// The style is switched before SetFormula so that the R1C1 text below is read in that
			// notation.
			fpSpread1.ActiveSheet.ReferenceStyle = ReferenceStyle.R1C1;
			// A1 reads C1 and C1 reads A1, which forms a circular reference. The engine resolves
			// the cycle only because Iteration is on, and it stops after at most 5 passes.
			fpSpread1.ActiveSheet.SetFormula(0,0,"R1C2+R1C3");
			fpSpread1.ActiveSheet.SetFormula(0,2,"R1C1*3");

		}

		private void menuItem90_Click(object sender, System.EventArgs e)
		{
			fpSpread1.ActiveSheet.RestrictColumns = true;
			fpSpread1.ActiveSheet.RestrictRows = true;
		}

		private void menuItem91_Click(object sender, System.EventArgs e)
		{
			fpSpread1.ActiveSheet.SelectionStyle = SelectionStyles.SelectionColors;
			// The last two arguments are row and column counts, so this selects rows 0 to 1 and
			// columns 0 to 1. The second block covers rows 3 to 4.
			fpSpread1.ActiveSheet.AddSelection(0,0,2,2);
			fpSpread1.ActiveSheet.AddSelection(3,0,2,2);
			fpSpread1.ActiveSheet.SelectionBackColor = Color.Red;
			fpSpread1.ActiveSheet.SelectionForeColor = Color.DarkBlue;
		}

		private void menuItem92_Click(object sender, System.EventArgs e)
		{
			// AddSelection adds to any existing selections. The count below is 2 only if the sheet
			// had no selection before.
			fpSpread1.ActiveSheet.AddSelection(0,0,2,2);
			fpSpread1.ActiveSheet.AddSelection(3,0,2,2);

			listBox1.Items.Add(fpSpread1.ActiveSheet.SelectionCount.ToString());
		}

		private void menuItem93_Click(object sender, System.EventArgs e)
		{
			fpSpread1.ActiveSheet.SelectionStyle = SelectionStyles.SelectionColors;
			fpSpread1.ActiveSheet.AddSelection(0,0,2,2);
			fpSpread1.ActiveSheet.AddSelection(3,0,2,2);
			fpSpread1.ActiveSheet.SelectionBackColor = Color.Red;
			fpSpread1.ActiveSheet.SelectionForeColor = Color.DarkBlue;
		}

		private void fpSpread1_Click(object sender, System.EventArgs e)
		{
		
		}

		private void menuItem94_Click(object sender, System.EventArgs e)
		{
			fpSpread1.ActiveSheet.SheetCornerStyle.BackColor = Color.Blue;
		}

		private void menuItem95_Click(object sender, System.EventArgs e)
		{
			// The new style inherits from HeaderDefault and overrides only the back color.
			NamedStyle ns = new NamedStyle("StyleHeaders");
			ns.BackColor = Color.Red;
			ns.Parent = "HeaderDefault";

			fpSpread1.ActiveSheet.SheetCornerStyle.Parent ="StyleHeaders";
			// The style is registered in NamedStyles before the corner style is set to it, so its
			// name resolves when the corner refers to it.
			fpSpread1.NamedStyles.Add(ns);
			fpSpread1.ActiveSheet.SheetCornerStyle = ns;
			label1.Text = "工作簿角区域的名字是 " + fpSpread1.ActiveSheet.SheetCornerStyleName;
		}

		private void menuItem96_Click(object sender, System.EventArgs e)
		{
			// Setting Count makes the workbook hold exactly three sheets. The active sheet does
			// not change, so the name listed is still that of the current sheet.
			fpSpread1.Sheets.Count = 3;
			listBox1.Items.Add(fpSpread1.ActiveSheet.SheetName.ToString());
		}

		private void menuItem97_Click(object sender, System.EventArgs e)
		{
			// Header numbering begins at 3 for columns and 4 for rows, not at 1.
			fpSpread1.ActiveSheet.StartingColumnNumber = 3;
			fpSpread1.ActiveSheet.StartingRowNumber = 4;
		}

		private void menuItem98_Click(object sender, System.EventArgs e)
		{
			fpSpread1.ActiveSheet.Tag = "MySheet";
		}

		private void menuItem99_Click(object sender, System.EventArgs e)
		{
			// A factor of 2 draws the sheet at twice its normal size.
			fpSpread1.ActiveSheet.ZoomFactor = 2f;
		}

		private void menuItem100_Click(object sender, System.EventArgs e)
		{
			fpSpread1.Reset();
			listBox1.Items.Clear();
			label1.Text = "";
		}

		private void menuItem101_Click(object sender, System.EventArgs e)
		{
			// The sheet is forced to 4 columns first. Accepting the prompt inserts two more at
			// index 0, which gives 6 and shifts the existing columns right by two.
			fpSpread1.ActiveSheet.Columns.Count = 4;
			DialogResult result = MessageBox.Show("是否添加列?","AddColumns",MessageBoxButtons.YesNo);
			if(result == DialogResult.Yes)
			{
				this.fpSpread1.ActiveSheet.AddColumns(0,2);
			}
		}

		private void menuItem102_Click(object sender, System.EventArgs e)
		{
			// The function must be added before the formula that calls it. Its Name property,
			// "CUBE", is the text the formula uses. Cell B2 then shows 4 × 4 × 4 = 64.
			fpSpread1.ActiveSheet.AddCustomFunction(new CubeFunctionInfo());
			fpSpread1.ActiveSheet.SetFormula(1,1,"CUBE(4)");
		}

		private void menuItem103_Click(object sender, System.EventArgs e)
		{
			// Alpha names the constant 20, so cell B2 shows 20.
			fpSpread1.ActiveSheet.AddCustomName("Alpha", new FarPoint.CalcEngine.DoubleExpression(20));
			fpSpread1.ActiveSheet.SetFormula(1,1,"Alpha");
		}

		private void menuItem104_Click(object sender, System.EventArgs e)
		{
			// Alpha stands for the sum of A1 and A2, with row 1 and column 1 as the name's base
			// cell. The formula is placed in that same cell, B2. The two SetValue calls fill A1
			// and A2 with 10 each, so B2 shows 20.
			fpSpread1.ActiveSheet.AddCustomName("Alpha","Sum(A1,A2)", 1, 1);
			fpSpread1.ActiveSheet.SetFormula(1,1,"Alpha");
			fpSpread1.ActiveSheet.SetValue(0,0,10);
			fpSpread1.ActiveSheet.SetValue(1,0,10);
		}

		private void menuItem105_Click(object sender, System.EventArgs e)
		{
			// The row count is fixed at 4. Adding two rows at index 0 gives 6 rows.
			fpSpread1.ActiveSheet.Rows.Count = 4;
			DialogResult result = MessageBox.Show("是否添加行?","AddRows",MessageBoxButtons.YesNo);
			if(result == DialogResult.Yes)
			{
				this.fpSpread1.ActiveSheet.AddRows(0,2);
			}
		}

		private void menuItem106_Click(object sender, System.EventArgs e)
		{
			string dbPath = GetDBPath();
			// The path is joined straight into the connection string. The Jet 4.0 provider is only
			// available to 32-bit processes.
			string mydbPath = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + dbPath;

			string sqlStr= "SELECT * FROM Patients";

			OleDbConnection myConnection = new OleDbConnection( mydbPath);
			DataSet ds = new DataSet();
			OleDbDataAdapter myCommand = new OleDbDataAdapter( sqlStr, myConnection);
			fpSpread1.ActiveSheet.DataAutoSizeColumns = false;
			// DataMember is set before DataSource so that the binding uses the Patients table that
			// Fill creates. Fill opens and closes the connection itself.
			fpSpread1.ActiveSheet.DataMember = "Patients";
			myCommand.Fill(ds, "Patients");
			this.fpSpread1.ActiveSheet.DataSource = ds;

			DialogResult result = MessageBox.Show("是否在数据源中添加一行?", "AddRowToDataSource", MessageBoxButtons.YesNo);
			if(result == DialogResult.Yes)
			{
				// This inserts two rows starting at row 1 that are not tied to the table, so row 2
				// is the second of them. Columns 0 to 3 of row 2 are filled, and
				// AddRowToDataSource then pushes row 2 into the bound table.
				fpSpread1.ActiveSheet.AddUnboundRows(1,2);
				fpSpread1.ActiveSheet.SetValue(2,0,"Daly");
				fpSpread1.ActiveSheet.SetValue(2,1,"John");
				fpSpread1.ActiveSheet.SetValue(2,2,"111390");
				fpSpread1.ActiveSheet.SetValue(2,3,"12 Courtney Place");
				fpSpread1.ActiveSheet.AddRowToDataSource(2,true);
			}
		}

		private void menuItem107_Click(object sender, System.EventArgs e)
		{
			SheetView mySheet = new SheetView();
			mySheet.AddSelection(0,0,2,2);
			fpSpread1.Sheets.Add(mySheet);
			fpSpread1.ActiveSheet =  mySheet;
		}

		private void menuItem108_Click(object sender, System.EventArgs e)
		{
			SheetView mySheet = new SheetView();
			mySheet.AddSpanCell(0,0,2,2);
			fpSpread1.Sheets.Add(mySheet);
			fpSpread1.ActiveSheet =  mySheet;
		}

		private void menuItem109_Click(object sender, System.EventArgs e)
		{
			// These are the same steps as menuItem106, from the connection through
			// AddRowToDataSource.
			string dbPath = GetDBPath();
			string mydbPath = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + dbPath;

			string sqlStr= "SELECT * FROM Patients";

			OleDbConnection myConnection = new OleDbConnection( mydbPath);
			DataSet ds = new DataSet();
			OleDbDataAdapter myCommand = new OleDbDataAdapter( sqlStr, myConnection);
			fpSpread1.ActiveSheet.DataAutoSizeColumns = false;
			fpSpread1.ActiveSheet.DataMember = "Patients";
			myCommand.Fill(ds, "Patients");
			this.fpSpread1.ActiveSheet.DataSource = ds;

			DialogResult result = MessageBox.Show("是否在数据源中添加一行?", "AddRowToDataSource", MessageBoxButtons.YesNo);
			if(result == DialogResult.Yes)
			{
				fpSpread1.ActiveSheet.AddUnboundRows(1,2);
				fpSpread1.ActiveSheet.SetValue(2,0,"Daly");
				fpSpread1.ActiveSheet.SetValue(2,1,"John");
				fpSpread1.ActiveSheet.SetValue(2,2,"111390");
				fpSpread1.ActiveSheet.SetValue(2,3,"12 Courtney Place");
				fpSpread1.ActiveSheet.AddRowToDataSource(2,true);
			}
		}

		private void menuItem110_Click(object sender, System.EventArgs e)
		{
			Random r = new Random();
			// The loop runs for i from 0 to 200, filling 201 rows. The values are strings, so the
			// sort compares text: "1000" sorts before "999".
			for (int i=0; i <= 200; i++)
			{
				fpSpread1.ActiveSheet.SetValue(i, 0, r.Next().ToString());
			}
			fpSpread1.ActiveSheet.AutoSortColumn(0);
			// AllowAutoSort lets a later header click sort column 0 again.
			fpSpread1.ActiveSheet.Columns[0].AllowAutoSort = true;
		}

		private void menuItem111_Click(object sender, System.EventArgs e)
		{
			Random r = new Random();
			for (int i=0; i <= 200; i++)
			{
				fpSpread1.ActiveSheet.SetValue(i, 0, r.Next().ToString());
			}
			// The second argument is the ascending flag, so false sorts descending.
			fpSpread1.ActiveSheet.AutoSortColumn(0,false);
		}

		private void menuItem112_Click(object sender, System.EventArgs e)
		{
			Random r = new Random();
			for (int i=0; i <= 200; i++)
			{
				fpSpread1.ActiveSheet.SetValue(i, 0, r.Next().ToString());
			}
			// The third argument, false, sorts without showing the sort indicator.
			fpSpread1.ActiveSheet.AutoSortColumn(0,false,false);
		}

		private void menuItem113_Click(object sender, System.EventArgs e)
		{
			string dbPath = GetDBPath();
			string mydbPath = "Provider=Microsoft.JET.OLEDB.4.0;data source= " + dbPath;

			string sqlStr= "SELECT * FROM Patients";

			OleDbConnection myConnection = new OleDbConnection( mydbPath);
			DataSet ds = new DataSet();
			OleDbDataAdapter myCommand = new OleDbDataAdapter( sqlStr, myConnection);
			fpSpread1.ActiveSheet.DataAutoSizeColumns = false;
			fpSpread1.ActiveSheet.DataMember = "Patients";

			myCommand.Fill(ds, "Patients");
			this.fpSpread1.ActiveSheet.DataSource = ds;

			// Sheet columns 0 and 1 are bound to the named fields of the Patients table. This
			// happens after DataSource, so the table's fields are already known.
			fpSpread1.ActiveSheet.BindDataColumn(0, "FName");
			fpSpread1.ActiveSheet.BindDataColumn(1, "LName");
		}

		private void menuItem114_Click(object sender, System.EventArgs e)
		{
			Random r = new Random();
			for (int i = 0; i <= 3; i++)
			{
				for (int j = 0; j <= 3; j++)
				{
					// Next() returns at most int.MaxValue - 1, so subtracting 100000 cannot
					// overflow. The values run from -100000 upward.
					fpSpread1.ActiveSheet.SetValue(i, j, r.Next()-100000);
				}
			}

			// The comma makes this sum two single cells, A1 and B2, not the range between them.
			fpSpread1.ActiveSheet.SetFormula(5, 0, "Sum(A1, B2)");
			// The note copies the text of cell 2,2 as it is now. Later edits to that cell do not
			// update the note.
			fpSpread1.ActiveSheet.SetNote(5, 3, fpSpread1.ActiveSheet.Cells[2,2].Text);
			DialogResult result = MessageBox.Show("是否清除范围?", "ClearRange", MessageBoxButtons.YesNo);
			if(result == DialogResult.Yes)
			{
				// This clears rows 0 to 5 and columns 0 to 5, including the formula at row 5. The
				// final true limits the clear to data.
				fpSpread1.ActiveSheet.ClearRange(0, 0, 6, 6, true);
			}
		}

		private void menuItem115_Click(object sender, System.EventArgs e)
		{
			SheetView mySheet = new SheetView();
			// The selections are set on the new sheet before it joins the workbook. The second
			// block covers rows 4 to 9 and columns 0 to 1.
			mySheet.AddSelection(0,0,2,2);
			mySheet.AddSelection(4,0,6,2);
			fpSpread1.Sheets.Add(mySheet);
			fpSpread1.ActiveSheet =  mySheet;

			DialogResult result = MessageBox.Show("是否清除选择?", "ClearSelection", MessageBoxButtons.YesNo);
			if(result == DialogResult.Yes)
			{
				mySheet.ClearSelection();
			}
		}

		private void menuItem116_Click(object sender, System.EventArgs e)
		{
			//add several numbers to the current active sheet
			Random r = new Random();
			for (int i = 0; i <= 3; i++)
			{
				for (int j = 0; j <= 3; j++)
				{
					fpSpread1.ActiveSheet.SetValue(i, j, r.Next()-100000);
				}
			}

			DialogResult result;
			result = MessageBox.Show("是否拷贝数据到剪贴板?", "ClipboardCopy", MessageBoxButtons.YesNo);
			if(result == DialogResult.Yes)
			{
				// This selects rows 0 to 2 and columns 0 to 2. The fourth filled row and column
				// are not copied.
				fpSpread1.ActiveSheet.AddSelection(0, 0, 3, 3);
				fpSpread1.ActiveSheet.ClipboardCopy();
			}

			result = MessageBox.Show("是否从剪贴板中粘贴数据? 选择‘是’将会清除数据。", "ClipboardCut", MessageBoxButtons.YesNo);
			if(result == DialogResult.Yes)
			{
				// Cells with four indexes takes end positions, so this blanks rows 0 to 5 and
				// columns 0 to 5.
				fpSpread1.ActiveSheet.Cells[0, 0, 5, 5].Text = "";
			}

			result = MessageBox.Show("准备粘贴!!", "ClipboardPaste", MessageBoxButtons.YesNo);
			if(result == DialogResult.Yes)
			{
				// The paste writes at the active cell, not necessarily at cell 0,0.
				fpSpread1.ActiveSheet.ClipboardPaste();
			}


		}

		private void menuItem117_Click(object sender, System.EventArgs e)
		{
			// The button cell type covers rows 0 to 2 and columns 0 to 2. Cell 1,1, read back
			// below, lies inside that block.
			fpSpread1.ActiveSheet.Cells[0,0,2,2].CellType = new FarPoint.Win.Spread.CellType.ButtonCellType();
			label1.Text = Convert.ToString(fpSpread1.ActiveSheet.GetCellType(1,1));
		}

		private void menuItem118_Click(object sender, System.EventArgs e)
		{
			// The list gets one element per item in the object array passed to AddRange.
			ArrayList ary = new ArrayList(2);
			DataSet myData = new DataSet();

			//create the "Customer" worksheet table (the parent table)
			DataTable tbCustomers = myData.Tables.Add( "Customers" );
			tbCustomers.Columns.AddRange( new DataColumn[]{
															  new DataColumn( "LastName", typeof( System.String ) ),
															  new DataColumn( "FirstName", typeof( System.String ) ),
															  new DataColumn( "ID", typeof( System.Int32 ) ) } );
			tbCustomers.Rows.Add( new object[] { "Fielding",	"William",		0 } );
			tbCustomers.Rows.Add( new object[] { "Williams",	"Arthur",		1 } );
			tbCustomers.Rows.Add( new object[] { "Zuchini",		"Theodore",		2 } );

			//create the "City/State" worksheet table (the child table)
			DataTable tbCityState  = myData.Tables.Add( "City/State" );
			tbCityState.Columns.AddRange( new DataColumn[]{
															  new DataColumn( "City", typeof( System.String ) ),
															  new DataColumn( "Owner", typeof( System.Int32 ) ),
															  new DataColumn( "State", typeof( System.String ) ) } );
			tbCityState.Rows.Add( new object[] { "Atlanta", 0, "Georgia" } );
			tbCityState.Rows.Add( new object[] { "Boston",	1, "Mass." } );
			tbCityState.Rows.Add( new object[] { "Tampa",		2, "Fla." } );

			//create the relationship between the two tables
			myData.Relations.Add( "City/State", 
				tbCustomers.Columns[ "ID" ], 
				tbCityState.Columns[ "Owner" ] ) ;

			fpSpread1.ActiveSheet.DataSource = myData;
			fpSpread1.ActiveSheet.DataMember = "Customers"; 
			fpSpread1.ActiveSheet.SetColumnWidth(2, 150);

			// Row 0 is the first customer, Fielding (ID 0).
			fpSpread1.ActiveSheet.ExpandRow(0, true);
			ary.AddRange(new object[] {  fpSpread1.ActiveSheet.GetChildSheets().ToArray() });
			label1.Text = ary.Count.ToString();
		}

		private void menuItem119_Click(object sender, System.EventArgs e)
		{
			DataSet myData = new DataSet();
			//create the "Customer" worksheet table (the parent table)
			DataTable tbCustomers = myData.Tables.Add( "Customers" );
			tbCustomers.Columns.AddRange( new DataColumn[]{
															  new DataColumn( "LastName", typeof( System.String ) ),
															  new DataColumn( "FirstName", typeof( System.String ) ),
															  new DataColumn( "ID", typeof( System.Int32 ) ) } );
			tbCustomers.Rows.Add( new object[] { "Fielding",	"William",		0 } );
			tbCustomers.Rows.Add( new object[] { "Williams",	"Arthur",		1 } );
			tbCustomers.Rows.Add( new object[] { "Zuchini",		"Theodore",		2 } );

			//create the "City/State" worksheet table (the child table)
			DataTable tbCityState  = myData.Tables.Add( "City/State" );
			tbCityState.Columns.AddRange( new DataColumn[]{
															  new DataColumn( "City", typeof( System.String ) ),
															  new DataColumn( "Owner", typeof( System.Int32 ) ),
															  new DataColumn( "State", typeof( System.String ) ) } );
			tbCityState.Rows.Add( new object[] { "Atlanta", 0, "Georgia" } );
			tbCityState.Rows.Add( new object[] { "Boston",	1, "Mass." } );
			tbCityState.Rows.Add( new object[] { "Tampa",		2, "Fla." } );

			//create the relationship between the two tables
			myData.Relations.Add( "City/State", 
				tbCustomers.Columns[ "ID" ], 
				tbCityState.Columns[ "Owner" ] ) ;

			fpSpread1.ActiveSheet.DataSource = myData;
			fpSpread1.ActiveSheet.DataMember = "Customers"; 
			fpSpread1.ActiveSheet.SetColumnWidth(2, 150);

			fpSpread1.ActiveSheet.ExpandRow(0, true);

			DialogResult result = MessageBox.Show("是否查看子视图的可见性?", "GetChildVisible", MessageBoxButtons.YesNo);

			if(result == DialogResult.Yes)
			{
				// The arguments are the parent row 1 and relation index 0.
				SheetView shView =  fpSpread1.ActiveSheet.GetChildView(1, 0);
				bool vs = fpSpread1.ActiveSheet.GetChildVisible(shView);
				label1.Text = vs.ToString();
			}

		}

		private void menuItem120_Click(object sender, System.EventArgs e)
		{
			Random r = new Random();
			for (int i=0; i <= 200; i++)
			{
				fpSpread1.ActiveSheet.SetValue(i, 0, r.Next().ToString());
			}
			// The flag is read back at once. A header click on column 0 then sorts it.
			fpSpread1.ActiveSheet.SetColumnAllowAutoSort(0, true);
			bool be = fpSpread1.ActiveSheet.GetColumnAllowAutoSort(0);

			label1.Text = "GetColumnAllowAutoSort = " + be.ToString() + " - 点击列头排序";
		}

		private void menuItem121_Click(object sender, System.EventArgs e)
		{
			SheetView mySheet = new SheetView();
			// The header must have three rows before the label goes on header row 1, which is the
			// middle one, in column 2.
			mySheet.ColumnHeaderRowCount = 3;
			mySheet.SetColumnLabel(1, 2, "Two");
			fpSpread1.Sheets.Add(mySheet);
			fpSpread1.ActiveSheet =  mySheet;

			label1.Text = mySheet.GetColumnLabel(1,2);
		}

		private void menuItem122_Click(object sender, System.EventArgs e)
		{
			// The 12 rows match the 12 SetClip calls below, and the 5 columns match the five
			// tab-separated fields in each string.
			fpSpread1.ActiveSheet.RowCount = 12;
			fpSpread1.ActiveSheet.ColumnCount = 5;
			fpSpread1.ActiveSheet.Columns[1].Width = 150;
			// Each string fills 1 row and 5 columns starting at column 0. The tabs split it into
			// cells, for example "VS Live", "San Francisco", "Scott", "Scott", "12:00".
			fpSpread1.ActiveSheet.SetClip(0,0,1,5,"VS Live\tSan Francisco\tScott\tScott\t12:00");
			fpSpread1.ActiveSheet.SetClip(1,0,1,5,"VS Live\tSan Francisco\tScott\tChris\t12:00");
			fpSpread1.ActiveSheet.SetClip(2,0,1,5,"VS Live\tSan Francisco\tScott\tChris\t1:00");
			fpSpread1.ActiveSheet.SetClip(3,0,1,5,"MSCE\tSan Francisco\tScott\tScott\t12:00");
			fpSpread1.ActiveSheet.SetClip(4,0,1,5,"VS Live\tOrlando\tChris\tChris\t1:00");
			fpSpread1.ActiveSheet.SetClip(5,0,1,5,"VS Live\tOrlando\tScott\tChris\t2:00");
			fpSpread1.ActiveSheet.SetClip(6,0,1,5,"VS Live\tNew York\tGreg\tGreg\t2:00");
			fpSpread1.ActiveSheet.SetClip(7,0,1,5,"VS Live\tNew York\tGreg\tJim\t2:00");
			fpSpread1.ActiveSheet.SetClip(8,0,1,5,"VS Live\tNew York\tGreg\tJim\t3:00");
			fpSpread1.ActiveSheet.SetClip(9,0,1,5,"VS Live\tNew York\tScott\tJim\t4:00");
			fpSpread1.ActiveSheet.SetClip(10,0,1,5,"PRN\tRaleigh\tScott\tScott\t7:00");
			fpSpread1.ActiveSheet.SetClip(11,0,1,5,"PRN\tCary\tJenny\tRyan\t6:00");

			DialogResult result = MessageBox.Show("你想合并这些数据吗？", "GetColumnMerge", MessageBoxButtons.YesNo);
			if(result == DialogResult.Yes)
			{
				// An index of -1 applies the policy to all rows and all columns. Equal
				// neighbouring values merge: "VS Live" in rows 0 to 2 of column 0 becomes one
				// cell, and "San Francisco" in rows 0 to 3 of column 1 does too.
				fpSpread1.ActiveSheet.SetRowMerge(-1, MergePolicy.Always);
				fpSpread1.ActiveSheet.SetColumnMerge(-1, MergePolicy.Always);

				// The width is read from the current bounds, so each run widens the control by one
				// more pixel.
				this.fpSpread1.SetBounds(this.fpSpread1.Bounds.X,this.fpSpread1.Bounds.Y,  this.fpSpread1.Bounds.Width + 1, this.fpSpread1.Bounds.Height);
                
				label1.Text = fpSpread1.ActiveSheet.GetColumnMerge(-1).ToString();
			}

		}

		private void menuItem123_Click(object sender, System.EventArgs e)
		{
			Random r = new Random();
			for (int i=0; i <= 200; i++)
			{
				fpSpread1.ActiveSheet.SetValue(i, 0, r.Next().ToString());
			}
			// The indicator is turned off before the first sort, so that sort shows no arrow.
			fpSpread1.ActiveSheet.SetColumnShowSortIndicator(0, false);
			fpSpread1.ActiveSheet.AutoSortColumn(0);

			DialogResult result = MessageBox.Show("是否查看排序指示符?", "GetColumnShowSortIndicator", MessageBoxButtons.YesNo);
			if(result == DialogResult.Yes)
			{
				// The indicator is turned on before sorting again, so this sort shows the arrow
				// that the first one hid.
				fpSpread1.ActiveSheet.SetColumnShowSortIndicator(0, true);
				fpSpread1.ActiveSheet.AutoSortColumn(0);
				bool re = fpSpread1.ActiveSheet.GetColumnShowSortIndicator(0);
				label1.Text = "列0的 GetColumnShowSortIndicator =  " + re.ToString() ;
			}

		}

		private void menuItem124_Click(object sender, System.EventArgs e)
		{
			// Once sizing is off, the user can no longer drag column 0's edge to resize it.
			fpSpread1.ActiveSheet.SetColumnSizeable(0, false);
			bool b = fpSpread1.ActiveSheet.GetColumnSizeable(0);
			label1.Text = "GetColumnSizeable 列 0 为 " + b.ToString() + " - 调整第一列大小";
		}

		private void menuItem125_Click(object sender, System.EventArgs e)
		{
			DialogResult result = MessageBox.Show("是否隐藏第一列?", "Get/SetColumnVisible", MessageBoxButtons.YesNo);
			if(result == DialogResult.Yes)
			{
				// The column is hidden, not removed, so its data and index stay as they are.
				fpSpread1.ActiveSheet.SetColumnVisible(0, false);
				bool be = fpSpread1.ActiveSheet.GetColumnVisible(0);
				label1.Text = "Get/SetColumnVisible 列 0 为 " + be.ToString() ;
			}
		}

		private void menuItem126_Click(object sender, System.EventArgs e)
		{
			fpSpread1.ActiveSheet.AddCustomFunction(new CubeFunctionInfo());
			fpSpread1.ActiveSheet.SetFormula(1,1,"CUBE(4)");
			// The lookup uses the name "CUBE" returned by CubeFunctionInfo.Name.
			FunctionInfo fi = fpSpread1.ActiveSheet.GetCustomFunction("CUBE");
			label1.Text = "自定义函数的名字是 " + fi.Name;
		}

		private void menuItem127_Click(object sender, System.EventArgs e)
		{
			fpSpread1.ActiveSheet.AddCustomFunction(new CubeFunctionInfo());
			fpSpread1.ActiveSheet.AddCustomFunction(new MultiFunc());
			fpSpread1.ActiveSheet.SetFormula(1,1,"CUBE(4)");
			fpSpread1.ActiveSheet.SetFormula(2,2,"MULTI(10)");

			// The enumerator walks the sheet's custom functions.
			IEnumerator ie = fpSpread1.ActiveSheet.GetCustomFunctionEnumerator();

			// Array initializer elements are evaluated left to right, so each Current call follows
			// the MoveNext before it.
			listBox1.Items.AddRange(new object[] { ie.MoveNext().ToString(), ie.Current.ToString(), ie.MoveNext().ToString(), ie.Current.ToString() } );
		}

		private void menuItem128_Click(object sender, System.EventArgs e)
		{
			fpSpread1.ActiveSheet.AddCustomName("Alpha","Sum(A1,A2)", 1, 1);
			fpSpread1.ActiveSheet.SetFormula(1,1,"Alpha");
			fpSpread1.ActiveSheet.SetValue(0,0,10);
			fpSpread1.ActiveSheet.SetValue(1,0,10);
			// The lookup returns the expression stored for Alpha. Its text goes to the label.
			FarPoint.CalcEngine.Expression e2 =  fpSpread1.ActiveSheet.GetCustomName("Alpha");
			label1.Text = e2.ToString();
		}
	}
}
