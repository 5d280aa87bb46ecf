using System;
using System.Windows.Forms;
using System.Data;

using FarPoint.Win.Spread;
using FarPoint.Win.Spread.Model;


namespace examplesCSharp
{
    public partial class SViewForm : System.Windows.Forms.Form
	{
		private void  menuItem6_Click(object sender, System.EventArgs e)
		{
			// The model fixes the new sheet at 4 rows and 4 columns from the start.
			DefaultSheetDataModel sheetDataModel = new DefaultSheetDataModel(4, 4);
			SheetView sheetView = new SheetView(sheetDataModel);

			// The sheet is added before it is made active, so the active sheet always belongs to
			// the control's collection.
			this.fpSpread1.Sheets.Add(sheetView);
			this.fpSpread1.ActiveSheet = sheetView;


		}

		private void  menuItem7_Click(object sender, System.EventArgs e)
		{
			DefaultSheetDataModel sheetDataModel = new DefaultSheetDataModel(4, 4);
			NamedStyleCollection styles = new NamedStyleCollection();
			NamedStyle style = new NamedStyle();

			styles.Add(style);
			// The sheet is built with the style collection, which holds one default NamedStyle,
			// alongside its data model.
			SheetView sheetView = new SheetView(sheetDataModel, styles);
			this.fpSpread1.Sheets.Add(sheetView);
			this.fpSpread1.ActiveSheet = sheetView;


		}

		private void  menuItem8_Click(object sender, System.EventArgs e)
		{
			SheetView sheetView = new SheetView("TestView");

			// With the name-only constructor, the size is set through ColumnCount and RowCount
			// after construction.
			sheetView.ColumnCount = 4;
			sheetView.RowCount = 4;
			this.fpSpread1.Sheets.Add(sheetView);
			this.fpSpread1.ActiveSheet = sheetView;


		}

		private void  menuItem9_Click(object sender, System.EventArgs e)
		{
			// This writes the text into the 3-by-3 block starting at row 0, column 0, so the copy
			// source already holds text.
			this.fpSpread1.ActiveSheet.Cells[0, 0, 2, 2].Text = "Copy";
			// The copy takes the 1-by-1 block at row 0, column 0 and places it at row 4, column 0.
			// The sheet needs at least five rows, so this assumes a sheet larger than the 4-row
			// ones created by the other menu items.
			this.fpSpread1.ActiveSheet.CopyRange(0, 0, 4, 0, 1, 1, true);
		}

		private void  menuItem10_Click(object sender, System.EventArgs e)
		{
			// Create a dataset and add two datatables that relate.
			DataSet DataSet1 = new DataSet();

			// Create a new DataTable titled "Customers"
			DataTable Customers = DataSet1.Tables.Add("Customers");

			// Add three column objects to the table.
			Customers.Columns.AddRange(new DataColumn[]{
														   new DataColumn("LastName", typeof( string )),
														   new DataColumn("FirstName", typeof( string )),
														   new DataColumn("ID", typeof( int ))});

			// Add information to the data table.
			Customers.Rows.Add(new object[]{
											   "Fielding",
											   "William",
											   0});
			Customers.Rows.Add(new object[]{
											   "Williams",
											   "Arthur",
											   1});
			Customers.Rows.Add(new object[]{
											   "Zuchini",
											   "Theodore",
											   2});

			// Create a second table.
			DataTable StateCity = DataSet1.Tables.Add("City/State");

			// Add columns.
			StateCity.Columns.AddRange(new DataColumn[]{
														   new DataColumn("City", typeof( string )),
														   new DataColumn("Owner", typeof( int )),
														   new DataColumn("State", typeof( string ))});

			// Add data to the table.
			StateCity.Rows.Add(new object[]{
											   "Atlanta",
											   0,
											   "Georgia"});
			StateCity.Rows.Add(new object[]{
											   "Boston",
											   1,
											   "Mass."});
			StateCity.Rows.Add(new object[]{
											   "Tampa",
											   2,
											   "Fla."});


			// Create a DataRelation with both DataColumn objects.
			DataSet1.Relations.Add("City/State", Customers.Columns["ID"],StateCity.Columns["Owner"]);

			// The DataSet carries both tables and the relation; DataMember below picks "Customers"
			// as the parent rows shown on the sheet.
			fpSpread1.ActiveSheet.DataSource = DataSet1;
			fpSpread1.ActiveSheet.DataMember = "Customers";
			// Column index 2 is the third bound column, ID.
			fpSpread1.ActiveSheet.SetColumnWidth(2, 150);
			// Row 1 is the second customer, whose ID 1 joins the "Boston" row.
			fpSpread1.ActiveSheet.ExpandRow(1, true);
			// The state is read back right after expanding, so the list box shows the state the
			// sheet reports, not a value assumed here.
			bool isOpen = fpSpread1.ActiveSheet.IsRowExpanded(1);

			listBox1.Items.Add(isOpen.ToString());

		}

		private void  menuItem11_Click(object sender, System.EventArgs e)
		{
			// This sets the 1-by-1 cell at row 0, column 0.
			this.fpSpread1.ActiveSheet.Cells[0,0,1,1].Text = "Fill";
			// The fill starts from the single cell at row 0, column 0 and fills to the right.
			this.fpSpread1.ActiveSheet.FillRange(0, 0, 1, 1, 1, FillDirection.Right);
		
		}

		private void  menuItem12_Click(object sender, System.EventArgs e)
		{
			// Create a dataset and data tables
			DataSet dataSet1=new DataSet();

			// Add student information.
			// Create new DataTable "Students"
			DataTable studentTable=dataSet1.Tables.Add("Students");

			studentTable.Columns.AddRange
				(new DataColumn[]
				 {new DataColumn("LastName",Type.GetType("System.String")),
					  new DataColumn("FirstName",Type.GetType("System.String")),
					  new DataColumn("id", Type.GetType("System.Int32"))});

			// Adding data to the DataTable objects.
			// Add data to the Student DataTable.
			studentTable.Rows.Add(new object[] {"Jane","Mary",0});
			studentTable.Rows.Add(new object[] {"Rodglet","Jonnny",1});
			studentTable.Rows.Add(new object[] {"Steris","Pat",2});

			// Create a second DataTable that contains class enrollment data and a matching columns.
			// Matching column of the two tables (table 1 id --> DataTable.owner).

			DataTable classTable=dataSet1.Tables.Add("Class");

			// The "owner-subject" value must match a Grades row exactly, or that class row has no
			// grades children.
			classTable.Columns.AddRange
				(new DataColumn[]
				 {new DataColumn("Subject",Type.GetType("System.String")),
					  new DataColumn("owner", Type.GetType("System.Int32")),
						new DataColumn("owner-subject", Type.GetType("System.String"))});

			// Add data to the Class DataTable
			classTable.Rows.Add(new object[] {"Math",0,"0-Math"});
			classTable.Rows.Add(new object[] {"English",0,"0-English"});
			classTable.Rows.Add(new object[] {"History",0,"0-History"});
			classTable.Rows.Add(new object[] {"Music",0,"0-Music"});
			classTable.Rows.Add(new object[] {"Science",0,"0-Science"});

			classTable.Rows.Add(new object[] {"Math",1,"1-Math"});
			classTable.Rows.Add(new object[] {"English",1,"1-English"});
			classTable.Rows.Add(new object[] {"History",1,"1-History"});
			classTable.Rows.Add(new object[] {"Music",1,"1-Music"});
			classTable.Rows.Add(new object[] {"Science",1,"1-Science"});

			classTable.Rows.Add(new object[] {"Math",2,"2-Math"});
			classTable.Rows.Add(new object[] {"English",2,"2-English"});
			classTable.Rows.Add(new object[] {"History",2,"2-History"});
			classTable.Rows.Add(new object[] {"Music",2,"2-Music"});
			classTable.Rows.Add(new object[] {"Science",2,"2-Science"});

			// Create a third DataTable that contains grade data and matching columns.
			// Create matching column of the two tables (table 2 subject --> grades subject).
			DataTable gradesTable=dataSet1.Tables.Add("Grades");

			gradesTable.Columns.AddRange
				(new DataColumn[]
				 {
					 new DataColumn("Week 1",Type.GetType("System.String")),
						 new DataColumn("Week 2",Type.GetType("System.String")),
						 new DataColumn("Week 3",Type.GetType("System.String")),
						 new DataColumn("Week 4",Type.GetType("System.String")),
						 new DataColumn("Week 5",Type.GetType("System.String")),
						 new DataColumn("Week 6",Type.GetType("System.String")),
						 new DataColumn("Week 7",Type.GetType("System.String")),
						 new DataColumn("Subject",Type.GetType("System.String")),
						 new DataColumn("owner-subject",Type.GetType("System.String"))
				 });

			// Add data to the Grades DataTable.
			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","Math","0-Math"});
			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","English","0-English"});
			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","History","0-History"});
			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","Music","0-Music"});
			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","Science","0-Science"});

			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","Math","1-Math"});
			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","English","1-English"});
			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","History","1-History"});
			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","Music","1-Music"});
			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","Science","1-Science"});

			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","Math","2-Math"});
			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","English","2-English"});
			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","History","2-History"});
			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","Music","2-Music"});
			gradesTable.Rows.Add(new object[] {"76","80","85","89","90","93","99","Science","2-Science"});

			// Create the DataRelation objects and add them to the
			// DataRelationCollection object.

			// Create DataRelation for the Student & Class Datatables
			dataSet1.Relations.Add("Class",studentTable.Columns["id"],classTable.Columns["owner"]);
			// Create DataRelation for the Class and Grades DataTables.
			dataSet1.Relations.Add("Grades",classTable.Columns["owner-subject"],gradesTable.Columns["owner-subject"]);

			fpSpread1.ActiveSheet.DataSource=dataSet1;
			fpSpread1.ActiveSheet.DataMember="Students";
			fpSpread1.ActiveSheet.SetColumnWidth(2,150);
			// Row 0 is expanded before the lookup below, which searches for a child view at row 0,
			// column 0.
			fpSpread1.ActiveSheet.ExpandRow(0, true);


			DialogResult dr=MessageBox.Show("是否查找子视图?","FindChildView", MessageBoxButtons.YesNo );

			if(dr==DialogResult.Yes)
			{
				// Both lookups below can return null, for example when no child view exists at
				// that position. The label is set only when both the child view and its own child
				// view are found.
				SheetView sv=this.fpSpread1.ActiveSheet.FindChildView(0,0);

				if (sv!=null)
				{
					SheetView csv=sv.GetChildView(1,0);

					if(csv!=null)
					{
						// The first row of the nested view supplies three cells, joined with " - "
						// separators. Cells beyond that view's column count would not be read
						// here.
						this.label1.Text=csv.Cells[0,0].Text+" - "+csv.Cells[0,1].Text+" - "+csv.Cells[0,2].Text;
					}
				}				
			}
		}

		private void  menuItem13_Click(object sender, System.EventArgs e)
		{
			// Create a dataset and add two datatables that relate.
			DataSet DataSet1 = new DataSet();

			// Create a new DataTable titled "Customers"
			DataTable Customers = DataSet1.Tables.Add("Customers");

			// Add three column objects to the table.
			Customers.Columns.AddRange(new DataColumn[]{
														   new DataColumn("LastName", typeof( string )),
														   new DataColumn("FirstName", typeof( string )),
														   new DataColumn("ID", typeof( int ))});

			// Add information to the data table.
			Customers.Rows.Add(new object[]{
											   "Fielding",
											   "William",
											   0});
			Customers.Rows.Add(new object[]{
											   "Williams",
											   "Arthur",
											   1});
			Customers.Rows.Add(new object[]{
											   "Zuchini",
											   "Theodore",
											   2});

			// Create a second table.
			DataTable StateCity = DataSet1.Tables.Add("City/State");

			// Add columns.
			StateCity.Columns.AddRange(new DataColumn[]{
														   new DataColumn("City", typeof( string )),
														   new DataColumn("Owner", typeof( int )),
														   new DataColumn("State", typeof( string ))});

			// Add data to the table.
			StateCity.Rows.Add(new object[]{
											   "Atlanta",
											   0,
											   "Georgia"});
			StateCity.Rows.Add(new object[]{
											   "Boston",
											   1,
											   "Mass."});
			StateCity.Rows.Add(new object[]{
											   "Tampa",
											   2,
											   "Fla."});


			// Create a DataRelation with both DataColumn objects.
			DataSet1.Relations.Add("City/State", Customers.Columns["ID"],StateCity.Columns["Owner"]);

			this.fpSpread1.ActiveSheet.DataSource = DataSet1;
			this.fpSpread1.ActiveSheet.DataMember = "Customers";
			this.fpSpread1.ActiveSheet.SetColumnWidth(2, 150);
			// The bound sheet has three customer rows, so index 1 is in range.
			this.fpSpread1.ActiveSheet.ExpandRow(1, true);
			// GetChildRelation returns a relation name as a string, so the label shows that name,
			// not an expanded flag.
			string isOpen = this.fpSpread1.ActiveSheet.GetChildRelation(0);

			this.label1.Text = isOpen.ToString();
		}
	}

}
