/*
 * Partial part of the demo form whose menu handlers each exercise one get/set, load or move call
 * on the spreadsheet control's active sheet and show the result in listBox1 or label1. Every
 * handler acts on fpSpread1.ActiveSheet, so values, styles and any bound data source left by an
 * earlier click are still there when a later handler runs. Several handlers build a fresh
 * in-memory DataSet with parent/child relations and bind the sheet to it, which replaces whatever
 * data the sheet showed before. The file-loading handlers only touch the sheet after the open
 * dialog returns OK.
 */
namespace examplesCSharp
{
	using System;
	using System.Drawing;
	using System.Windows.Forms;
	using System.Data;
	using System.Data.OleDb;
	using FarPoint.Win.Spread;
	using FarPoint.Win.Spread.Model;

	public partial class SViewForm : System.Windows.Forms.Form
	{
		/// <summary>
		/// Builds a three-level DataSet (students, their classes, each class's weekly grades),
		/// binds the sheet to the top table, and can then walk down through the hierarchical child
		/// views to show grade text in label1.
		/// </summary>
		private void menuItem14_Click(object sender, System.EventArgs e)
		{
			DataSet ds = new DataSet();
			DataTable dtParent = ds.Tables.Add("Students");
			DataTable dtChild;
			DataTable dtGrandChild;
			// Column "id" is the parent key that the "Class" relation matches against "owner" in
			// the child table.
			dtParent.Columns.AddRange(new DataColumn[]{
														  new DataColumn("LastName",System.Type.GetType("System.String")),
														  new DataColumn("FirstName",System.Type.GetType("System.String")),
														  new DataColumn("id",System.Type.GetType("System.Int32"))
													  });
			dtParent.Rows.Add(new object[]{"Jane","Mary",0});
			dtParent.Rows.Add(new object[]{"Rodglet","Jonnny",1});
			dtParent.Rows.Add(new object[]{"Steris","Pat",2});
			dtChild=ds.Tables.Add("Class");
			// "owner-subject" joins the student id and subject into one string key so the grades
			// table can be related to a single class row; a subject alone would match three
			// students.
			dtChild.Columns.AddRange(new DataColumn[]{
														 new DataColumn("Subject",System.Type.GetType("System.String")),
														 new DataColumn("owner",System.Type.GetType("System.Int32")),
														 new DataColumn("owner-subject",System.Type.GetType("System.String"))
													 });
			// Five subjects per student, so each of the three parents (ids 0, 1, 2) gets five
			// child rows.
			dtChild.Rows.Add(new object[]{"Math",0,"0-Math"});
			dtChild.Rows.Add(new object[]{"English",0,"0-English"});
			dtChild.Rows.Add(new object[]{"History",0,"0-History"});
			dtChild.Rows.Add(new object[]{"Music",0,"0-Music"});
			dtChild.Rows.Add(new object[]{"Science",0,"0-Science"});

			dtChild.Rows.Add(new object[]{"Math",1,"1-Math"});
			dtChild.Rows.Add(new object[]{"English",1,"1-English"});
			dtChild.Rows.Add(new object[]{"History",1,"1-History"});
			dtChild.Rows.Add(new object[]{"Music",1,"1-Music"});
			dtChild.Rows.Add(new object[]{"Science",1,"1-Science"});

			dtChild.Rows.Add(new object[]{"Math",2,"2-Math"});
			dtChild.Rows.Add(new object[]{"English",2,"2-English"});
			dtChild.Rows.Add(new object[]{"History",2,"2-History"});
			dtChild.Rows.Add(new object[]{"Music",2,"2-Music"});
			dtChild.Rows.Add(new object[]{"Science",2,"2-Science"});


			// The grades table has no owner column of its own and reaches its student only through
			// the composite "owner-subject" key.
			dtGrandChild=ds.Tables.Add("Grades");
			dtGrandChild.Columns.AddRange(new DataColumn[]{
															  new DataColumn("Week 1",System.Type.GetType("System.String")),
															  new DataColumn("Week 2",System.Type.GetType("System.String")),
															  new DataColumn("Week 3",System.Type.GetType("System.String")),
															  new DataColumn("Week 4",System.Type.GetType("System.String")),
															  new DataColumn("Week 5",System.Type.GetType("System.String")),
															  new DataColumn("Week 6",System.Type.GetType("System.String")),
															  new DataColumn("Week 7",System.Type.GetType("System.String")),
															  new DataColumn("Subject",System.Type.GetType("System.String")),
															  new DataColumn("owner-subject",System.Type.GetType("System.String"))
														  });
			// Exactly one grades row per key, so each class row has one grandchild row; every row
			// repeats the same seven week scores.
			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","Math","0-Math"});
			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","English","0-English"});
			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","History","0-History"});
			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","Music","0-Music"});
			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","Science","0-Science"});

			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","Math","1-Math"});
			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","English","1-English"});
			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","History","1-History"});
			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","Music","1-Music"});
			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","Science","1-Science"});

			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","Math","2-Math"});
			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","English","2-English"});
			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","History","2-History"});
			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","Music","2-Music"});
			dtGrandChild.Rows.Add(new object[]{"76","80","85","89","90","93","99","Science","2-Science"});

			// Parent id to child owner: student 0 matches the rows "0-Math" through "0-Science".
			ds.Relations.Add("Class",dtParent.Columns["id"],dtChild.Columns["owner"]);
			// Both columns are strings, so a grades row matches a class row only if the key text
			// is identical, e.g. "2-Music" to "2-Music".
			ds.Relations.Add("Grades",dtChild.Columns["owner-subject"],dtGrandChild.Columns["owner-subject"]);
			// The DataSet holds three tables, so DataMember on the next line picks "Students" as
			// the top level; the relations then supply the child levels.
			fpSpread1.ActiveSheet.DataSource=ds;
			fpSpread1.ActiveSheet.DataMember=dtParent.TableName;
			// Widens the third column (id), to 150.
			fpSpread1.ActiveSheet.SetColumnWidth(2,150);
			// Expands the first student so its class rows are shown as a child view before the
			// lookup below.
			fpSpread1.ActiveSheet.ExpandRow(0,true);

			// The child-view lookup runs only when the user answers Yes; otherwise the bound sheet
			// is just left expanded.
			DialogResult result=MessageBox.Show("是否查找子视图?","FindChildView",MessageBoxButtons.YesNo);
			if(result==DialogResult.Yes)
			{
				//find a sheet view by starting row and start column
				SheetView svChild=fpSpread1.ActiveSheet.FindChildView(0,0);
				if (svChild!=null)
				{
					//Get the third level sheet view if one exists
					SheetView svGrandchild = svChild.GetChildView(1,0);
					// GetChildView may return null for a row with no child view, so each level is
					// checked before its cells are read.
					if (svGrandchild!=null)
					{
						// Row 1 of the child view is the second class of student 0 ("0-English");
						// its grades row gives "76 - 80 - 85" from the first three cells, in the
						// table's column order.
						label1.Text = svGrandchild.Cells[0,0].Text +
							" - " + svGrandchild.Cells[0,1].Text +
							" - " + svGrandchild.Cells[0,2].Text;
					}
				}
			}
		}

		/// <summary>
		/// Writes a 2-row by 4-column block as clipboard-style text, then reads the same block back
		/// as one string.
		/// </summary>
		private void menuItem15_Click(object sender, System.EventArgs e)
		{
			// Tab separates cells and CRLF separates rows, so the text holds two lines of four
			// fields, matching the 2-row, 4-column range that starts at A1.
			fpSpread1.ActiveSheet.SetClip(0,
				0,
				2,
				4,
				"one\ttwo\tthree\tfour\r\nfive\tsix\tseven\teight");

			string selection = fpSpread1.ActiveSheet.GetClip(0,0,2,4);
			listBox1.Items.Add(selection);
		}

		/// <summary>
		/// Same round trip as the clip-text handler, but through the value-based clip methods
		/// instead of the text-based ones.
		/// </summary>
		private void menuItem16_Click(object sender, System.EventArgs e)
		{
			fpSpread1.ActiveSheet.SetClipValue(0, 
				0, 
				2, 
				4, 
				"one\ttwo\tthree\tfour\r\nfive\tsix\tseven\teight");

			string selection = fpSpread1.ActiveSheet.GetClipValue(0,0,2,4);
			listBox1.Items.Add(selection);
		}

		private void menuItem17_Click(object sender, System.EventArgs e)
		{
			// Lists the automatic header text the sheet generates for column 1, the second column.
			string text= fpSpread1.ActiveSheet.GetColumnAutoText(1);
			listBox1.Items.Add(text);
		}

		private void menuItem18_Click(object sender, System.EventArgs e)
		{
			// Sets a descending sort indicator on column 0 and reads it back; ToString gives the
			// enum member name.
			fpSpread1.ActiveSheet.SetColumnSortIndicator(0,SortIndicator.Descending);
			SortIndicator indicator= fpSpread1.ActiveSheet.GetColumnSortIndicator(0);
			listBox1.Items.Add(indicator.ToString());
		}

		private void menuItem19_Click(object sender, System.EventArgs e)
		{
			// The width is written and then read back, so the list shows the value the sheet
			// actually keeps for column 0.
			fpSpread1.ActiveSheet.SetColumnWidth(0,120);
			int width= fpSpread1.ActiveSheet.GetColumnWidth(0);
			listBox1.Items.Add(width.ToString());
		}

		private void menuItem20_Click(object sender, System.EventArgs e)
		{
			// The range starts at 0,0 and spans 1 row by 1 column here, so only A1 gets 20 and B1
			// stays empty.
			fpSpread1.ActiveSheet.Cells[0,0,1,1].Value=20;
			// Row 2, column 0 is cell A3; with A1 = 20 and B1 empty, the sum evaluates to 20.
			fpSpread1.ActiveSheet.SetFormula(2,0,"Sum(A1,B1)");
			object formula= fpSpread1.ActiveSheet.GetFormula(2,0);
			listBox1.Items.Add(formula.ToString());
		}

		/// <summary>
		/// Binds a two-level customer and city DataSet, then lists the model column index for view
		/// column 1.
		/// </summary>
		private void menuItem21_Click(object sender, System.EventArgs e)
		{
			// Each click builds a new DataSet and rebinds, so the earlier bound data is dropped
			// instead of added to.
			DataSet ds=new DataSet();
			DataTable dtParent=ds.Tables.Add("Customers");
			dtParent.Columns.AddRange(new DataColumn[]{
														  new DataColumn("LastName", typeof(string)),
														  new DataColumn("FirstName", typeof(string)),
														  new DataColumn("ID", typeof(int)) });
			dtParent.Rows.Add(new object[]{"Fielding","William",0});
			dtParent.Rows.Add(new object[]{"Williams","Arthur",1});
			dtParent.Rows.Add(new object[]{"Zuchini","Theodore",2});
			DataTable dtChild=ds.Tables.Add("City/State");
			dtChild.Columns.AddRange(new DataColumn[]{
														 new DataColumn("City", typeof(string)),
														 new DataColumn("Owner", typeof(int)),
														 new DataColumn("State", typeof(string))  });
			dtChild.Rows.Add(new object[]{"Atlanta",0,"Georgia"});
			dtChild.Rows.Add(new object[]{"Boston",1,"Mass."});
			dtChild.Rows.Add(new object[]{"Tampa",2,"Fla."});
			// Each customer ID (0, 1, 2) has exactly one city row, so every parent row gets a
			// one-row child.
			ds.Relations.Add("City/State",dtParent.Columns["ID"],dtChild.Columns["Owner"]);
			fpSpread1.ActiveSheet.DataSource=ds;
			fpSpread1.ActiveSheet.DataMember=dtParent.TableName;
			fpSpread1.ActiveSheet.SetColumnWidth(2,150);

			// The model and view indices differ only when the displayed order differs from the
			// data order, such as after columns are moved.
			int modelColumn = fpSpread1.ActiveSheet.GetModelColumnFromViewColumn(1) ;
			listBox1.Items.Add(modelColumn.ToString());
		}

		/// <summary>
		/// Same binding as the model-column handler; this one maps view row 1 to its model row.
		/// </summary>
		private void menuItem22_Click(object sender, System.EventArgs e)
		{
			DataSet ds=new DataSet();
			DataTable dtParent=ds.Tables.Add("Customers");
			dtParent.Columns.AddRange(new DataColumn[]{
														  new DataColumn("LastName", typeof(string)),
														  new DataColumn("FirstName", typeof(string)),
														  new DataColumn("ID", typeof(int)) });
			dtParent.Rows.Add(new object[]{"Fielding","William",0});
			dtParent.Rows.Add(new object[]{"Williams","Arthur",1});
			dtParent.Rows.Add(new object[]{"Zuchini","Theodore",2});
			DataTable dtChild=ds.Tables.Add("City/State");
			dtChild.Columns.AddRange(new DataColumn[]{
														 new DataColumn("City", typeof(string)),
														 new DataColumn("Owner", typeof(int)),
														 new DataColumn("State", typeof(string))  });
			dtChild.Rows.Add(new object[]{"Atlanta",0,"Georgia"});
			dtChild.Rows.Add(new object[]{"Boston",1,"Mass."});
			dtChild.Rows.Add(new object[]{"Tampa",2,"Fla."});
			ds.Relations.Add("City/State",dtParent.Columns["ID"],dtChild.Columns["Owner"]);
			fpSpread1.ActiveSheet.DataSource=ds;
			fpSpread1.ActiveSheet.DataMember=dtParent.TableName;
			fpSpread1.ActiveSheet.SetColumnWidth(2,150);

			// After a sort, view row 1 can map to a different model row; with the data as loaded,
			// the two orders are the same.
			int modelRow = fpSpread1.ActiveSheet.GetModelRowFromViewRow(1) ;
			listBox1.Items.Add(modelRow.ToString());
		}

		/// <summary>
		/// Stores A1 to B1 sum formula in A3, then copies the formula text into that cell's note
		/// and lists the note.
		/// </summary>
		private void menuItem23_Click(object sender, System.EventArgs e)
		{
			fpSpread1.ActiveSheet.Cells[0,0,1,1].Value=20;
			fpSpread1.ActiveSheet.SetFormula(2,0,"Sum(A1:B1)");
			object formula= fpSpread1.ActiveSheet.GetFormula(2,0);
			// The note holds the formula text as returned by GetFormula, not the computed value.
			fpSpread1.ActiveSheet.SetNote(2,0,formula.ToString());
			object note= fpSpread1.ActiveSheet.GetNote(2,0);
			listBox1.Items.Add(note.ToString());
		}

		private void menuItem24_Click(object sender, System.EventArgs e)
		{
			fpSpread1.ActiveSheet.SetValue(0,0,"Let's get the preferred size");
			// Reads the size the sheet needs to show A1's text in full, after the long string has
			// been written there.
			Size size= fpSpread1.ActiveSheet.GetPreferredCellSize(0,0);
			listBox1.Items.Add(size.ToString());
		}

		private void menuItem26_Click(object sender, System.EventArgs e)
		{
			// Preferred width of column 0 for its current contents, so the result depends on what
			// earlier handlers left in that column.
			float width= fpSpread1.ActiveSheet.GetPreferredColumnWidth(0);
			listBox1.Items.Add(width.ToString());
		}

		private void menuItem27_Click(object sender, System.EventArgs e)
		{
			// Preferred height of row 0, which likewise follows that row's current contents and
			// styles.
			float height= fpSpread1.ActiveSheet.GetPreferredRowHeight(0);
			listBox1.Items.Add(height.ToString());
		}

		private void menuItem28_Click(object sender, System.EventArgs e)
		{
			// Automatic header text for row 1, the second row.
			string text= fpSpread1.ActiveSheet.GetRowAutoText(1);
			listBox1.Items.Add(text);
		}

		private void menuItem29_Click(object sender, System.EventArgs e)
		{
			// Row 0 is set to height 80 and read back to show the stored height.
			fpSpread1.ActiveSheet.SetRowHeight(0,80);
			int height= fpSpread1.ActiveSheet.GetRowHeight(0);
			listBox1.Items.Add(height.ToString());
		}

		private void menuItem30_Click(object sender, System.EventArgs e)
		{
			// A new StyleInfo with only BackColor set; SetStyleInfo applies it to A1 and
			// GetStyleInfo reads the cell's style back.
			StyleInfo style=new StyleInfo();
			style.BackColor=Color.LightBlue;
			fpSpread1.ActiveSheet.SetStyleInfo(0,0,style);
			StyleInfo styleResult= fpSpread1.ActiveSheet.GetStyleInfo(0,0);
			// Color.ToString gives text in the form "Color [LightBlue]".
			listBox1.Items.Add(styleResult.BackColor.ToString());
		}

		private void menuItem31_Click(object sender, System.EventArgs e)
		{
			// Stores the integer 20 in A1 and lists the value read back, "20".
			fpSpread1.ActiveSheet.SetValue(0,0,20);
			object val = fpSpread1.ActiveSheet.GetValue(0,0);
			listBox1.Items.Add(val.ToString());
		}

		/// <summary>
		/// Same binding again; this handler maps model column 1 back to its view column.
		/// </summary>
		private void menuItem32_Click(object sender, System.EventArgs e)
		{
			DataSet ds=new DataSet();
			DataTable dtParent=ds.Tables.Add("Customers");
			dtParent.Columns.AddRange(new DataColumn[]{
														  new DataColumn("LastName", typeof(string)),
														  new DataColumn("FirstName", typeof(string)),
														  new DataColumn("ID", typeof(int)) });
			dtParent.Rows.Add(new object[]{"Fielding","William",0});
			dtParent.Rows.Add(new object[]{"Williams","Arthur",1});
			dtParent.Rows.Add(new object[]{"Zuchini","Theodore",2});
			DataTable dtChild=ds.Tables.Add("City/State");
			dtChild.Columns.AddRange(new DataColumn[]{
														 new DataColumn("City", typeof(string)),
														 new DataColumn("Owner", typeof(int)),
														 new DataColumn("State", typeof(string))  });
			dtChild.Rows.Add(new object[]{"Atlanta",0,"Georgia"});
			dtChild.Rows.Add(new object[]{"Boston",1,"Mass."});
			dtChild.Rows.Add(new object[]{"Tampa",2,"Fla."});
			ds.Relations.Add("City/State",dtParent.Columns["ID"],dtChild.Columns["Owner"]);
			fpSpread1.ActiveSheet.DataSource=ds;
			fpSpread1.ActiveSheet.DataMember=dtParent.TableName;
			fpSpread1.ActiveSheet.SetColumnWidth(2,150);

			// Model column 1 holds FirstName; the result shows where that column currently appears
			// in the view.
			int viewColumn = fpSpread1.ActiveSheet.GetViewColumnFromModelColumn(1) ;
			listBox1.Items.Add(viewColumn.ToString());
		}

		/// <summary>
		/// Same binding again; this handler maps model row 1 to its view row.
		/// </summary>
		private void menuItem33_Click(object sender, System.EventArgs e)
		{
			DataSet ds=new DataSet();
			DataTable dtParent=ds.Tables.Add("Customers");
			dtParent.Columns.AddRange(new DataColumn[]{
														  new DataColumn("LastName", typeof(string)),
														  new DataColumn("FirstName", typeof(string)),
														  new DataColumn("ID", typeof(int)) });
			dtParent.Rows.Add(new object[]{"Fielding","William",0});
			dtParent.Rows.Add(new object[]{"Williams","Arthur",1});
			dtParent.Rows.Add(new object[]{"Zuchini","Theodore",2});
			DataTable dtChild=ds.Tables.Add("City/State");
			dtChild.Columns.AddRange(new DataColumn[]{
														 new DataColumn("City", typeof(string)),
														 new DataColumn("Owner", typeof(int)),
														 new DataColumn("State", typeof(string))  });
			dtChild.Rows.Add(new object[]{"Atlanta",0,"Georgia"});
			dtChild.Rows.Add(new object[]{"Boston",1,"Mass."});
			dtChild.Rows.Add(new object[]{"Tampa",2,"Fla."});
			ds.Relations.Add("City/State",dtParent.Columns["ID"],dtChild.Columns["Owner"]);
			fpSpread1.ActiveSheet.DataSource=ds;
			fpSpread1.ActiveSheet.DataMember=dtParent.TableName;
			fpSpread1.ActiveSheet.SetColumnWidth(2,150);

			// Model row 1 is the "Williams" customer; the result is its position in the displayed
			// order.
			int viewRow = fpSpread1.ActiveSheet.GetViewRowFromModelRow(1) ;
			listBox1.Items.Add(viewRow.ToString());
		}

		/// <summary>
		/// Loads a text file from a stream opened through the dialog, with only the flags argument,
		/// into the active sheet.
		/// </summary>
		private void menuItem34_Click(object sender, System.EventArgs e)
		{
			OpenFileDialog dlg = new OpenFileDialog();
			dlg.Filter = "text files (*.txt)|*.txt";
			dlg.FilterIndex = 2 ;
			dlg.RestoreDirectory = true ;
			if(dlg.ShowDialog() == DialogResult.OK)
			{
				// OpenFile opens the chosen file read-only; the stream is closed once the load
				// returns.
				System.IO.Stream filestream= dlg.OpenFile();
				fpSpread1.ActiveSheet.LoadTextFile(filestream, TextFileFlags.ForceCellDelimiter);
				filestream.Close();
			}
		}

		/// <summary>
		/// Stream load that also passes header handling and delimiters explicitly.
		/// </summary>
		private void menuItem35_Click(object sender, System.EventArgs e)
		{
			OpenFileDialog dlg = new OpenFileDialog();
			dlg.Filter = "text files (*.txt)|*.txt";
			dlg.FilterIndex = 2 ;
			dlg.RestoreDirectory = true ;
			if(dlg.ShowDialog() == DialogResult.OK)
			{
				System.IO.Stream filestream= dlg.OpenFile();
				// No header rows are read; rows end at "\n", cells are split on ",", and the cell
				// delimiter is an empty string.
				fpSpread1.ActiveSheet.LoadTextFile(filestream, TextFileFlags.ForceCellDelimiter, FarPoint.Win.Spread.Model.IncludeHeaders.None, "\n", ",", "");
				filestream.Close();
			}
		}

		/// <summary>
		/// Loads by file name instead of by stream, so the control opens and closes the file
		/// itself.
		/// </summary>
		private void menuItem36_Click(object sender, System.EventArgs e)
		{
			OpenFileDialog dlg = new OpenFileDialog();
			dlg.Filter = "text files (*.txt)|*.txt";
			dlg.FilterIndex = 2 ;
			dlg.RestoreDirectory = true ;
			if(dlg.ShowDialog() == DialogResult.OK)
			{
				string fstring= dlg.FileName;
				// Same flags as the stream load, with default header handling and delimiters.
				fpSpread1.ActiveSheet.LoadTextFile(fstring, TextFileFlags.ForceCellDelimiter);
			}
		}

		/// <summary>
		/// Name-based load with explicit delimiters that also reads custom header rows.
		/// </summary>
		private void menuItem37_Click(object sender, System.EventArgs e)
		{
			OpenFileDialog dlg = new OpenFileDialog();
			dlg.Filter = "text files (*.txt)|*.txt";
			dlg.FilterIndex = 2 ;
			dlg.RestoreDirectory = true ;
			if(dlg.ShowDialog() == DialogResult.OK)
			{
				string fstring= dlg.FileName;
				// BothCustomOnly takes row and column header content from the file, with the same
				// "\n" row and "," column delimiters.
				fpSpread1.ActiveSheet.LoadTextFile(fstring, TextFileFlags.ForceCellDelimiter, FarPoint.Win.Spread.Model.IncludeHeaders.BothCustomOnly, "\n", ",", "");
			}
		}

		/// <summary>
		/// Fills a 2x2 block and moves it down the sheet.
		/// </summary>
		private void menuItem38_Click(object sender, System.EventArgs e)
		{
			// The range starts at 0,0 and spans 2 rows by 2 columns, so A1:B2 all get "Test Move".
			fpSpread1.ActiveSheet.Cells[0,0,2,2].Text="Test Move";
			// Moves the 2-row, 2-column block at A1 so it starts at row 4, column 0 (A5); the
			// final true limits the move to data.
			fpSpread1.ActiveSheet.MoveRange(0,0,4,0,2,2,true);
		}

		/// <summary>
		/// Opens an Excel workbook picked in a dialog that starts in the application folder,
		/// loading its first sheet by index.
		/// </summary>
		private void menuItem39_Click(object sender, System.EventArgs e)
		{
			OpenFileDialog dlg = new OpenFileDialog();
			dlg.Filter = "Excel files (*.xls)|*.xls";
			dlg.FilterIndex = 2 ;
			dlg.InitialDirectory=Application.StartupPath;
			dlg.RestoreDirectory = true ;
			if(dlg.ShowDialog() == DialogResult.OK)
			{
				string fstring= dlg.FileName;
				// Sheet index 0 is the first sheet of the workbook.
				fpSpread1.ActiveSheet.OpenExcel(fstring,0);
			}
		}

		/// <summary>
		/// Same workbook open, but the sheet is chosen by name; a workbook without "Sheet1" has
		/// nothing that matches.
		/// </summary>
		private void menuItem40_Click(object sender, System.EventArgs e)
		{
			OpenFileDialog dlg = new OpenFileDialog();
			dlg.Filter = "Excel files (*.xls)|*.xls";
			dlg.FilterIndex = 2 ;
			dlg.InitialDirectory=Application.StartupPath;
			dlg.RestoreDirectory = true ;
			if(dlg.ShowDialog() == DialogResult.OK)
			{
				string fstring= dlg.FileName;
				fpSpread1.ActiveSheet.OpenExcel(fstring,"Sheet1");
			}
		}

		/// <summary>
		/// Sets A1 = 20 and B1 = 10 under a sum formula in A4, then optionally changes B1 and
		/// recalculates.
		/// </summary>
		private void menuItem41_Click(object sender, System.EventArgs e)
		{
			fpSpread1.ActiveSheet.SetValue(0,0,20);
			fpSpread1.ActiveSheet.SetValue(0,1,10);
			// Row 3, column 0 is cell A4, which evaluates to 30 with the values above.
			fpSpread1.ActiveSheet.SetFormula(3,0,"SUM(A1,B1)");

			DialogResult result;
			// Asks a Yes/No question; only Yes changes B1 and recalculates.
			result=MessageBox.Show("你想重新计算这个公式吗？","重新计算",MessageBoxButtons.YesNo);
			if (result==DialogResult.Yes)
			{
				// After this change and the recalculation below, A4 holds 20 + 100 = 120.
				fpSpread1.ActiveSheet.SetValue(0,1,100);
				// Recalculates the sheet's formulas so A4 reflects the new B1.
				fpSpread1.ActiveSheet.Recalculate();
			}
		}
	}
}
