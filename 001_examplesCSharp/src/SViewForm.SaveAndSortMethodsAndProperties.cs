/*
 * Menu handlers that each run one small demonstration against the active sheet of the spreadsheet
 * control fpSpread1 and show results in listBox1 or label1. Each one fills cells, sets formulas,
 * sorts, saves text files, binds data, or changes headers, styles, grid lines and calculation
 * settings. The handlers share no state of their own; they only share the active sheet, so what
 * one leaves behind (values, row and column counts, bindings, styles) is still there when the next
 * runs. Several handlers rely on relative paths under "..\\..\\bin", which resolve against the
 * process's current directory.
 */
using System;
using System.Drawing;
using System.Collections;
using System.Data;
using System.IO;
using System.Windows.Forms;
using FarPoint.Win;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.Model;

namespace examplesCSharp
{
	public partial class SViewForm : System.Windows.Forms.Form
	{
        #region menu methods

        private void menuItem42_Click(object sender, EventArgs e)
        {
            // Zero-based indexes: (0,0) is A1 and (0,1) is B1, so the formulas placed at (3,0) and
            // (4,0) land in A4 and A5. With A1=20 and B1=10, A4 = SUM(A1,B1) = 30 and A5 = A1*B1 =
            // 200.
            this.fpSpread1.ActiveSheet.SetValue(0, 0, 20);
            this.fpSpread1.ActiveSheet.SetValue(0, 1, 10);
            this.fpSpread1.ActiveSheet.SetFormula(3, 0, "SUM(A1,B1)");
            this.fpSpread1.ActiveSheet.SetFormula(4, 0, "A1*B1");
            DialogResult result1 = MessageBox.Show("是否重新计算公式?", "重新计算", MessageBoxButtons.YesNo);

            // On Yes, B1 becomes 100 and RecalculateAll refreshes every formula, giving A4 = 120
            // and A5 = 2000. On No nothing changes after the prompt.
            if (result1.Equals(DialogResult.Yes))
            {
                this.fpSpread1.ActiveSheet.SetValue(0, 1, 100);
                this.fpSpread1.ActiveSheet.RecalculateAll();
            }

        }

        private void menuItem43_Click(object sender, EventArgs e)
        {
            this.fpSpread1.ActiveSheet.ColumnCount = 3;
            this.fpSpread1.ActiveSheet.RowCount = 3;

			// The list gets 3 and 3 first, so its next two entries can be compared against the
			// counts that Reset leaves behind.
			this.listBox1.Items.Add(this.fpSpread1.ActiveSheet.ColumnCount);
			this.listBox1.Items.Add(this.fpSpread1.ActiveSheet.RowCount);

            // Reset returns the sheet to its default settings, so the second pair of list entries
            // shows the default column and row counts rather than 3 and 3.
            this.fpSpread1.ActiveSheet.Reset();

            this.listBox1.Items.Add(this.fpSpread1.ActiveSheet.ColumnCount);
            this.listBox1.Items.Add(this.fpSpread1.ActiveSheet.RowCount);
        }

        private void menuItem4_Click(object sender, EventArgs e)
        {

        }

        private void menuItem44_Click(object sender, EventArgs e)
        {
            // The sheet is loaded from the relative path first, so what gets saved is that file's
            // content as parsed with no flags.
            this.fpSpread1.ActiveSheet.LoadTextFile("..\\..\\bin\\string.txt", TextFileFlags.None);

            // file name in the file system
            SaveFileDialog dlg = new SaveFileDialog();
            dlg.Filter = "text files (*.txt)|*.txt";
            dlg.FilterIndex = 2;
            // RestoreDirectory puts the current directory back after the dialog closes; without
            // it, browsing elsewhere could change where the relative "..\\..\\bin" paths in this
            // and later handlers resolve.
            dlg.RestoreDirectory = true;
			dlg.InitialDirectory = "..\\..\\bin";

            if (dlg.ShowDialog() == DialogResult.OK)
            {
                // OpenFile returns a stream on the chosen file, and the sheet writes into that
                // stream. Closing it right after the save flushes the written text.
                Stream stream1 = dlg.OpenFile();

                this.fpSpread1.ActiveSheet.SaveTextFile(stream1, TextFileFlags.ForceCellDelimiter);
                stream1.Close();
            }
        }

        private void menuItem45_Click(object sender, EventArgs e)
        {
            this.fpSpread1.ActiveSheet.LoadTextFile("..\\..\\bin\\string.txt", TextFileFlags.None);

            SaveFileDialog dlg = new SaveFileDialog();
            dlg.Filter = "text files (*.txt)|*.txt";
            dlg.FilterIndex = 2;
            dlg.RestoreDirectory = true;
            dlg.InitialDirectory = "..\\..\\bin";

            if (dlg.ShowDialog() == DialogResult.OK)
            {
                Stream stream = dlg.OpenFile();

                // Same as the previous handler except for the delimiters passed explicitly: "\r"
                // as the row delimiter, "," as the column delimiter and an empty cell delimiter.
                // BothCustomOnly controls which row and column header text goes into the output.
                this.fpSpread1.ActiveSheet.SaveTextFile(stream, TextFileFlags.ForceCellDelimiter, IncludeHeaders.BothCustomOnly, "\r", ",", "");
                stream.Close();
            }
        }

        private void menuItem46_Click(object sender, EventArgs e)
        {
            this.fpSpread1.ActiveSheet.LoadTextFile("..\\..\\bin\\string.txt", TextFileFlags.None);

            // file name in the file system
            SaveFileDialog dlg = new SaveFileDialog();
            dlg.Filter = "text files (*.txt)|*.txt";
            dlg.FilterIndex = 2;
            dlg.RestoreDirectory = true;
			dlg.InitialDirectory = "..\\..\\bin";

            if (dlg.ShowDialog() == DialogResult.OK)
            {
				// Passing the path lets SaveTextFile open and close the file itself, so unlike the
				// stream-based handlers there is no stream to close here.
				String path = dlg.FileName;

                this.fpSpread1.ActiveSheet.SaveTextFile(path, TextFileFlags.ForceCellDelimiter);
            }
        }

        private void menuItem47_Click(object sender, EventArgs e)
        {
            this.fpSpread1.ActiveSheet.LoadTextFile("..\\..\\bin\\string.txt", TextFileFlags.None);

            // file name in the file system
            SaveFileDialog dlg = new SaveFileDialog();
            dlg.Filter = "text files (*.txt)|*.txt";
            dlg.FilterIndex = 2;
            dlg.RestoreDirectory = true;
			dlg.InitialDirectory = "..\\..\\bin";

            if (dlg.ShowDialog() == DialogResult.OK)
            {
				String path = dlg.FileName;

                // Path-based counterpart of the handler that saves with explicit "\r" and ","
                // delimiters and header output.
                this.fpSpread1.ActiveSheet.SaveTextFile(path, TextFileFlags.ForceCellDelimiter, IncludeHeaders.BothCustomOnly, "\r", ",", "");
            }
        }

        private void menuItem48_Click(object sender, EventArgs e)
        {
            this.fpSpread1.ActiveSheet.LoadTextFile("..\\..\\bin\\string.txt", TextFileFlags.None);

            SaveFileDialog dlg = new SaveFileDialog();

            dlg.Filter = "text files (*.txt)|*.txt";
            dlg.FilterIndex = 2;
            dlg.RestoreDirectory = true;
            dlg.InitialDirectory = "..\\..\\bin";

            if (dlg.ShowDialog() == DialogResult.OK)
            {
                Stream stream = dlg.OpenFile();

                // Only a block is written: from row 0, column 0, spanning 5 rows and 5 columns,
                // that is A1:E5. Cells outside the block are not written.
                this.fpSpread1.ActiveSheet.SaveTextFileRange(0, 0, 5, 5, stream, TextFileFlags.ForceCellDelimiter, IncludeHeaders.BothCustomOnly, "\r", ",", "");

                stream.Close();
            }
        }

        private void menuItem49_Click(object sender, EventArgs e)
        {
            this.fpSpread1.ActiveSheet.LoadTextFile("..\\..\\bin\\string.txt", TextFileFlags.None);

            SaveFileDialog dlg = new SaveFileDialog();
            dlg.Filter = "text files (*.txt)|*.txt";
            dlg.FilterIndex = 2;
            dlg.RestoreDirectory = true;
			dlg.InitialDirectory = "..\\..\\bin";

            if (dlg.ShowDialog() == DialogResult.OK)
            {
				String path = dlg.FileName;

                // Same A1:E5 block and delimiters as the stream version, written to the chosen
                // path.
                this.fpSpread1.ActiveSheet.SaveTextFileRange(0,0,5,5,path, TextFileFlags.ForceCellDelimiter, IncludeHeaders.BothCustomOnly, "\r", ",", "");
            }
        }

        private void menuItem51_Click(object sender, EventArgs e)
        {
            // Fills a 3-row by 4-column block (A1:D3) with letters so the sort has distinct keys:
            // row 0 holds S E A K, row 1 W G P V, row 2 O L Q H.
            this.fpSpread1.ActiveSheet.SetValue(0, 0, "S");
            this.fpSpread1.ActiveSheet.SetValue(0, 1, "E");
            this.fpSpread1.ActiveSheet.SetValue(0, 2, "A");
            this.fpSpread1.ActiveSheet.SetValue(0, 3, "K");

            this.fpSpread1.ActiveSheet.SetValue(1, 0, "W");
            this.fpSpread1.ActiveSheet.SetValue(1, 1, "G");
            this.fpSpread1.ActiveSheet.SetValue(1, 2, "P");
            this.fpSpread1.ActiveSheet.SetValue(1, 3, "V");

            this.fpSpread1.ActiveSheet.SetValue(2, 0, "O");
            this.fpSpread1.ActiveSheet.SetValue(2, 1, "L");
            this.fpSpread1.ActiveSheet.SetValue(2, 2, "Q");
            this.fpSpread1.ActiveSheet.SetValue(2, 3, "H");

            // Reorders whole columns using the values in row 0 as keys, in descending order. S, K,
            // E, A puts the original columns 0, 3, 1, 2 in that order, so row 1 reads W V G P and
            // row 2 reads O H L Q.
            this.fpSpread1.ActiveSheet.SortColumns(0, false);
        }

        private void menuItem52_Click(object sender, EventArgs e)
        {
            this.fpSpread1.ActiveSheet.SetValue(0, 0, "S");
            this.fpSpread1.ActiveSheet.SetValue(0, 1, "E");
            this.fpSpread1.ActiveSheet.SetValue(0, 2, "A");
            this.fpSpread1.ActiveSheet.SetValue(0, 3, "K");

            this.fpSpread1.ActiveSheet.SetValue(1, 0, "W");
            this.fpSpread1.ActiveSheet.SetValue(1, 1, "G");
            this.fpSpread1.ActiveSheet.SetValue(1, 2, "P");
            this.fpSpread1.ActiveSheet.SetValue(1, 3, "V");

            this.fpSpread1.ActiveSheet.SetValue(2, 0, "O");
            this.fpSpread1.ActiveSheet.SetValue(2, 1, "L");
            this.fpSpread1.ActiveSheet.SetValue(2, 2, "Q");
            this.fpSpread1.ActiveSheet.SetValue(2, 3, "H");

            // Same descending sort of columns by row 0, with the comparison done by
            // Comparer.Default, which compares the string cell values by their culture-aware
            // ordering.
            this.fpSpread1.ActiveSheet.SortColumns(0, false, Comparer.Default);
        }


        private void menuItem53_Click(object sender, EventArgs e)
        {
            //create the custom order
            SortInfo[] ordering = new SortInfo[] { new SortInfo(0, true, Comparer.Default) };

            this.fpSpread1.ActiveSheet.SetValue(0, 0, "S");
            this.fpSpread1.ActiveSheet.SetValue(0, 1, "E");
            this.fpSpread1.ActiveSheet.SetValue(0, 2, "A");
            this.fpSpread1.ActiveSheet.SetValue(0, 3, "K");

            this.fpSpread1.ActiveSheet.SetValue(1, 0, "W");
            this.fpSpread1.ActiveSheet.SetValue(1, 1, "G");
            this.fpSpread1.ActiveSheet.SetValue(1, 2, "P");
            this.fpSpread1.ActiveSheet.SetValue(1, 3, "V");

            this.fpSpread1.ActiveSheet.SetValue(2, 0, "O");
            this.fpSpread1.ActiveSheet.SetValue(2, 1, "L");
            this.fpSpread1.ActiveSheet.SetValue(2, 2, "Q");
            this.fpSpread1.ActiveSheet.SetValue(2, 3, "H");

            // Sorts only the column range starting at column 0 and spanning 2 columns, keyed on
            // row 0 ascending. Row 0 has S and E there, so columns A and B trade places: row 0
            // becomes E S A K, row 1 G W P V, row 2 L O Q H. Columns C and D stay put.
            this.fpSpread1.ActiveSheet.SortColumns(0, 2, ordering);
        }

        private void menuItem54_Click(object sender, EventArgs e)
        {
            this.fpSpread1.ActiveSheet.SetValue(0, 0, "S");
            this.fpSpread1.ActiveSheet.SetValue(0, 1, "E");
            this.fpSpread1.ActiveSheet.SetValue(0, 2, "A");
            this.fpSpread1.ActiveSheet.SetValue(0, 3, "K");

            this.fpSpread1.ActiveSheet.SetValue(1, 0, "W");
            this.fpSpread1.ActiveSheet.SetValue(1, 1, "G");
            this.fpSpread1.ActiveSheet.SetValue(1, 2, "P");
            this.fpSpread1.ActiveSheet.SetValue(1, 3, "V");

            this.fpSpread1.ActiveSheet.SetValue(2, 0, "O");
            this.fpSpread1.ActiveSheet.SetValue(2, 1, "L");
            this.fpSpread1.ActiveSheet.SetValue(2, 2, "Q");
            this.fpSpread1.ActiveSheet.SetValue(2, 3, "H");

            // Reorders rows by the values in column 1, descending. E, G, L sorted descending is L,
            // G, E, so the original rows 2, 1, 0 end up in that order and row 0 reads O L Q H.
            this.fpSpread1.ActiveSheet.SortRows(1, false, true);
        }

        private void menuItem55_Click(object sender, EventArgs e)
        {
            this.fpSpread1.ActiveSheet.SetValue(0, 0, "S");
            this.fpSpread1.ActiveSheet.SetValue(0, 1, "E");
            this.fpSpread1.ActiveSheet.SetValue(0, 2, "A");
            this.fpSpread1.ActiveSheet.SetValue(0, 3, "K");

            this.fpSpread1.ActiveSheet.SetValue(1, 0, "W");
            this.fpSpread1.ActiveSheet.SetValue(1, 1, "G");
            this.fpSpread1.ActiveSheet.SetValue(1, 2, "P");
            this.fpSpread1.ActiveSheet.SetValue(1, 3, "V");

            this.fpSpread1.ActiveSheet.SetValue(2, 0, "O");
            this.fpSpread1.ActiveSheet.SetValue(2, 1, "L");
            this.fpSpread1.ActiveSheet.SetValue(2, 2, "Q");
            this.fpSpread1.ActiveSheet.SetValue(2, 3, "H");

            // Same descending row sort keyed on column 1, with comparisons made by
            // Comparer.Default.
            this.fpSpread1.ActiveSheet.SortRows(1, false, true, Comparer.Default);
        }

        private void menuItem56_Click(object sender, EventArgs e)
        {
            this.fpSpread1.ActiveSheet.SetValue(0, 0, "S");
            this.fpSpread1.ActiveSheet.SetValue(0, 1, "E");
            this.fpSpread1.ActiveSheet.SetValue(0, 2, "A");
            this.fpSpread1.ActiveSheet.SetValue(0, 3, "K");

            this.fpSpread1.ActiveSheet.SetValue(1, 0, "W");
            this.fpSpread1.ActiveSheet.SetValue(1, 1, "G");
            this.fpSpread1.ActiveSheet.SetValue(1, 2, "P");
            this.fpSpread1.ActiveSheet.SetValue(1, 3, "V");

            this.fpSpread1.ActiveSheet.SetValue(2, 0, "O");
            this.fpSpread1.ActiveSheet.SetValue(2, 1, "L");
            this.fpSpread1.ActiveSheet.SetValue(2, 2, "Q");
            this.fpSpread1.ActiveSheet.SetValue(2, 3, "H");

            //create an array with SortInfo object
            SortInfo[] ordering  =   new SortInfo[]
                                        { 
                                            new SortInfo(0,true,Comparer.Default)
                                        };

            // Row range starting at row 0 and spanning 1 row, keyed on column 0 ascending. A range
            // holding a single row has nothing to reorder, so the letter grid stays as filled.
            this.fpSpread1.ActiveSheet.SortRows(0, 1, ordering);
        }

        private void menuItem57_Click(object sender, EventArgs e)
        {
            // Sets the sheet size before the loops so that indexes 0 through 9 all exist.
            this.fpSpread1.ActiveSheet.RowCount = 10;
            this.fpSpread1.ActiveSheet.ColumnCount = 10;

            for (int Row = 0; Row <= 9; Row++)
            {
                for (int Column = 0; Column <= 9; Column++)
                {

                    // Each cell holds its row number plus one, so every cell in row 0 is 1 and
                    // every cell in row 3 is 4; this makes swapped rows easy to see.
                    this.fpSpread1.ActiveSheet.SetValue(Row, Column, Row + 1);
                }
            }

            // Swaps a 3x3 block at row 0, column 0 with the 3x3 block at row 3, column 0. Rows 0
            // to 2 of columns A to C then show 4, 5, 6 and rows 3 to 5 show 1, 2, 3. Columns D
            // onward keep their original values.
            this.fpSpread1.ActiveSheet.SwapRange (0,0,3, 0, 3,3,true);
        }

        private void menuItem58_Click(object sender, EventArgs e)
        {
            // (2,2) is cell C3. The active column and row read right after this reflect that cell.
            this.fpSpread1.ActiveSheet.SetActiveCell(2, 2);

            Column Col = this.fpSpread1.ActiveSheet.ActiveColumn;
            Row Row = this.fpSpread1.ActiveSheet.ActiveRow;
            // Each ToString overload is passed the Column or Row object read just above, and the
            // label combines both texts.
            this.label1.Text = "激活列是 " + this.fpSpread1.ActiveSheet.ActiveColumn.ToString(Col) + " 和激活行是 " + this.fpSpread1.ActiveSheet.ActiveRow.ToString(Row);
        }

        private void menuItem59_Click(object sender, EventArgs e)
        {
            // The constructor takes the skin name, a run of colors for the sheet, header and grid
            // parts, GridLines.Both, two Color.Empty entries, and five flags. All are passed
            // positionally, so their order must match the constructor's parameter list.
            SheetSkin skin = new SheetSkin("TestSkin", 
					System.Drawing.Color.LightBlue, 
					System.Drawing.Color.Blue, 
					System.Drawing.Color.White, System.Drawing.Color.Gray, 
					GridLines.Both, System.Drawing.Color.Red, System.Drawing.Color.Black, 
					System.Drawing.Color.Orange, 
					System.Drawing.Color.Black,
					Color.Empty,
					Color.Empty,
					true, true, true, true, true);

            // Apply copies the skin's settings onto the control, and ActiveSkin is read only
            // afterwards so the label reports the skin that is now in effect.
            skin.Apply(fpSpread1);

            SheetSkin s = this.fpSpread1.ActiveSheet.ActiveSkin;

            this.label1.Text = "活动皮肤的名字是 - " + s.Name.ToString();
        }

        private void menuItem60_Click(object sender, EventArgs e)
        {
            // AlternatingRows[0] is the first entry of the sheet's alternating row appearances;
            // the border goes on rows that use that entry, not only on row 0.
            this.fpSpread1.ActiveSheet.AlternatingRows[0].Border = new BevelBorder(BevelBorderType.Lowered, System.Drawing.Color.LightBlue, System.Drawing.Color.Blue, 1);
        }

        private void menuItem61_Click(object sender, EventArgs e)
        {
            this.fpSpread1.ActiveSheet.SetValue(0, 0, 10);
            this.fpSpread1.ActiveSheet.SetValue(0, 1, 20);
            // A1=10 and B1=20, so A4 = SUM(A1,B1) starts at 30.
            this.fpSpread1.ActiveSheet.SetFormula(3, 0, "SUM(A1,B1)");

            DialogResult result1 = MessageBox.Show("你想重新计算这个公式吗？", "自动计算", MessageBoxButtons.YesNo);

            if (result1.Equals(DialogResult.Yes))
            {
                // With automatic calculation on, changing B1 to 50 updates A4 to 60 at once.
                this.fpSpread1.ActiveSheet.AutoCalculation = true;
                this.fpSpread1.ActiveSheet.SetValue(0, 1, 50);

            }
            else if(result1.Equals(DialogResult.No))
            {
                // With automatic calculation off, B1 still becomes 50 but A4 keeps showing 30
                // until a recalculation is run.
                this.fpSpread1.ActiveSheet.AutoCalculation = false;
                this.fpSpread1.ActiveSheet.SetValue(0, 1, 50);

            }
        }


        private void menuItem62_Click(object sender, EventArgs e)
        {
           // The range starts at row 0, column 0 and spans 2 rows by 2 columns, that is A1:B2. All
           // four cells receive the same text.
           this.fpSpread1.ActiveSheet.Cells[0, 0, 2, 2].Text = "I'm a Cell";   
        }

        #region Data source

        private void menuItem63_Click(object sender, EventArgs e)
        {
            // Create a DataSet that contains some data.
            // First table "Customers"
            DataSet data = new DataSet();
            // Three customers with IDs 0, 1 and 2; the ID column is the parent key for the
            // relation below.
            DataTable nameTable = data.Tables.Add("Customers");
            nameTable.Columns.AddRange(new DataColumn[]{
			    new DataColumn("LastName", typeof(string)),
			    new DataColumn("FirstName", typeof(string)),
			    new DataColumn("ID", typeof(int))});

            nameTable.Rows.Add(new object[]{"Fielding", "William", 0});
            nameTable.Rows.Add(new object[]{"Williams", "Arthur", 1});
            nameTable.Rows.Add(new object[]{"Zuchini", "Theodore", 2});

            // Second table "City/State"
            DataTable cityTable = data.Tables.Add("City/State");
            // Each city row's Owner value matches one customer ID, so each customer has exactly
            // one related city row.
            cityTable.Columns.AddRange(new DataColumn[]{
			    new DataColumn("City", typeof(string)),
			    new DataColumn("Owner", typeof(int)),
			    new DataColumn("State", typeof(string))});

            cityTable.Rows.Add(new object[]{"Atlanta", 0, "Georgia"});
            cityTable.Rows.Add(new object[]{"Boston", 1, "Mass."});
            cityTable.Rows.Add(new object[]{"Tampa", 2, "Fla."});

            // The relation links Customers.ID to City/State.Owner and takes the name City/State.
            // Through this relation, a Customers row in the bound sheet has child rows.
            data.Relations.Add("City/State", nameTable.Columns["ID"], cityTable.Columns["Owner"]);
			
			// display the table "Customers" in the Spread
            this.fpSpread1.ActiveSheet.DataSource = data;
            // DataMember picks the Customers table out of the DataSet; City/State is reached only
            // through the relation.
            this.fpSpread1.ActiveSheet.DataMember = "Customers";
            this.fpSpread1.ActiveSheet.SetColumnWidth(2, 150);
			// The count of child relations on the bound sheet is written to the list; with the
			// single relation added above it reflects that relation.
			int p = this.fpSpread1.ActiveSheet.ChildRelationCount;
			this.listBox1.Items.Add (p.ToString());
        }

        private void menuItem64_Click(object sender, EventArgs e)
        {
			int c = this.fpSpread1.ActiveSheet.ColumnCount;
			int r = this.fpSpread1.ActiveSheet.RowCount;
			// Shows the sheet's current size as "columns - rows", for example "4 - 3" after a bind
			// to a three-column table with three rows. The values depend on whatever earlier
			// handlers did to the sheet.
			String result = c.ToString () + " - " + r.ToString ();

			this.listBox1.Items.Add (result);
        }

        private void menuItem65_Click(object sender, EventArgs e)
        {
           // Gives the column header three rows and the row header two columns. Extra header rows
           // and columns show nothing unless text is set for them.
           this.fpSpread1.ActiveSheet.ColumnHeader.RowCount = 3;
           this.fpSpread1.ActiveSheet.RowHeader.ColumnCount = 2;
        }

        private void menuItem66_Click(object sender, EventArgs e)
        {
            this.fpSpread1.ActiveSheet.ColumnHeader.RowCount = 3;
            this.fpSpread1.ActiveSheet.RowHeader.ColumnCount = 2;
            this.fpSpread1.ActiveSheet.ColumnHeaderAutoText = HeaderAutoText.Numbers;
            // Index 0 puts the automatic numbers in the first column-header row; the other header
            // rows are left without auto text.
            this.fpSpread1.ActiveSheet.ColumnHeaderAutoTextIndex = 0;

            this.fpSpread1.ActiveSheet.RowHeaderAutoText = HeaderAutoText.Letters;
            // Letters appear in the first row-header column only, reversing the usual
            // letters-on-columns, numbers-on-rows layout.
            this.fpSpread1.ActiveSheet.RowHeaderAutoTextIndex = 0;

        }

        private void menuItem67_Click(object sender, EventArgs e)
        {
           // Same result as the previous handler, reached through the sheet-level count properties
           // instead of going through ColumnHeader and RowHeader.
           this.fpSpread1.ActiveSheet.ColumnHeaderRowCount = 3;
           this.fpSpread1.ActiveSheet.RowHeaderColumnCount = 2;

           this.fpSpread1.ActiveSheet.ColumnHeaderAutoText = HeaderAutoText.Numbers;
           this.fpSpread1.ActiveSheet.ColumnHeaderAutoTextIndex = 0;

           this.fpSpread1.ActiveSheet.RowHeaderAutoText = HeaderAutoText.Letters;
           this.fpSpread1.ActiveSheet.RowHeaderAutoTextIndex = 0;
        }

        private void menuItem68_Click(object sender, EventArgs e)
        {
            // Hides both headers; the header counts and auto-text settings made by other handlers
            // are kept and return once the headers are shown again.
            this.fpSpread1.ActiveSheet.ColumnHeaderVisible = false;
            this.fpSpread1.ActiveSheet.RowHeaderVisible = false;
        }

        private void menuItem69_Click(object sender, EventArgs e)
        {
            // Columns[0, 1] covers columns A through B, and Rows[0, 3] covers rows 1 through 4.
            // Both get the same lowered bevel border.
            this.fpSpread1.ActiveSheet.Columns[0, 1].Border = new BevelBorder(BevelBorderType.Lowered, System.Drawing.Color.LightBlue, System.Drawing.Color.Blue, 1);

            this.fpSpread1.ActiveSheet.Rows[0, 3].Border = new BevelBorder(BevelBorderType.Lowered, System.Drawing.Color.LightBlue, System.Drawing.Color.Blue, 1);
        }

        private void menuItem70_Click(object sender, EventArgs e)
        {

            // The connection string puts the returned path right after "data source= ", so the
            // path must point to a database file that the Jet OLE DB provider can open.
            string dbPath = GetDBPath();
            string connectionString = "Provider=Microsoft.JET.OLEDB.4.0;" +
                                          "data source= " + dbPath;
            string SQL = "SELECT * FROM Patients";

            System.Data.OleDb.OleDbConnection myAccessConn;
            myAccessConn =
               new System.Data.OleDb.OleDbConnection(connectionString);
            DataSet myDataSet = new DataSet();

            System.Data.OleDb.OleDbDataAdapter myAccessDataAdapter;
            // The adapter holds the query and connection; no Open call is needed because Fill
            // opens a closed connection and closes it again when done.
            myAccessDataAdapter = new System.Data.OleDb.OleDbDataAdapter(SQL, myAccessConn);

            // These binding options are set before DataSource is assigned, because the bind
            // happens on that assignment and takes the options in effect at that moment.
            this.fpSpread1.ActiveSheet.DataAutoCellTypes = true;
            this.fpSpread1.ActiveSheet.DataMember = "Patients";
            // Fill names the table "Patients", the same name given to DataMember, so the sheet
            // binds to this table when DataSource is set on the next line.
            myAccessDataAdapter.Fill(myDataSet, "Patients");
            this.fpSpread1.ActiveSheet.DataSource = myDataSet;
        }

        private void menuItem71_Click(object sender, EventArgs e)
        {
            string dbPath = GetDBPath();
            string connectionString = "Provider=Microsoft.JET.OLEDB.4.0;" +
                                          "data source= " + dbPath;
            string SQL = "SELECT * FROM Patients";

            System.Data.OleDb.OleDbConnection myAccessConn;
            myAccessConn =
               new System.Data.OleDb.OleDbConnection(connectionString);
            DataSet myDataSet = new DataSet();

            System.Data.OleDb.OleDbDataAdapter myAccessDataAdapter;
            myAccessDataAdapter = new System.Data.OleDb.OleDbDataAdapter(SQL, myAccessConn);

            // Same binding steps as the previous handler, with automatic headings turned off so
            // the column headers do not come from the table's column names.
            this.fpSpread1.ActiveSheet.DataAutoHeadings = false;
            this.fpSpread1.ActiveSheet.DataMember = "Patients";
            myAccessDataAdapter.Fill(myDataSet, "Patients");
            this.fpSpread1.ActiveSheet.DataSource = myDataSet;
        }

        private void menuItem72_Click(object sender, EventArgs e)
        {
            string dbPath = GetDBPath();
            string connectionString = "Provider=Microsoft.JET.OLEDB.4.0;" +
                                          "data source= " + dbPath;
            string SQL = "SELECT * FROM Patients";

            System.Data.OleDb.OleDbConnection myAccessConn;
            myAccessConn =
               new System.Data.OleDb.OleDbConnection(connectionString);
            DataSet myDataSet = new DataSet();

            System.Data.OleDb.OleDbDataAdapter myAccessDataAdapter;
            myAccessDataAdapter = new System.Data.OleDb.OleDbDataAdapter(SQL, myAccessConn);

            // Same binding steps, with column widths sized to the bound data.
            this.fpSpread1.ActiveSheet.DataAutoSizeColumns = true;
            this.fpSpread1.ActiveSheet.DataMember = "Patients";
            myAccessDataAdapter.Fill(myDataSet, "Patients");
            this.fpSpread1.ActiveSheet.DataSource = myDataSet;
        }

        private void menuItem73_Click(object sender, EventArgs e)
        {
            string dbPath = GetDBPath();
            string connectionString = "Provider=Microsoft.JET.OLEDB.4.0;" +
                                          "data source= " + dbPath;
            string SQL = "SELECT * FROM Patients";

            System.Data.OleDb.OleDbConnection myAccessConn;
            myAccessConn =
               new System.Data.OleDb.OleDbConnection(connectionString);
            DataSet myDataSet = new DataSet();

            System.Data.OleDb.OleDbDataAdapter myAccessDataAdapter;
            myAccessDataAdapter = new System.Data.OleDb.OleDbDataAdapter(SQL, myAccessConn);

            // Same binding steps, with automatic column sizing off so the columns keep their
            // current widths.
            this.fpSpread1.ActiveSheet.DataAutoSizeColumns = false;
            this.fpSpread1.ActiveSheet.DataMember = "Patients";
            myAccessDataAdapter.Fill(myDataSet, "Patients");
            this.fpSpread1.ActiveSheet.DataSource = myDataSet;
        }

        private void menuItem74_Click(object sender, EventArgs e)
        {
            string dbPath = GetDBPath();
            string connectionString = "Provider=Microsoft.JET.OLEDB.4.0;" +
                                          "data source= " + dbPath;
            string SQL = "SELECT * FROM Patients";

            System.Data.OleDb.OleDbConnection myAccessConn;
            myAccessConn =
               new System.Data.OleDb.OleDbConnection(connectionString);
            DataSet myDataSet = new DataSet();

            System.Data.OleDb.OleDbDataAdapter myAccessDataAdapter;
            myAccessDataAdapter = new System.Data.OleDb.OleDbDataAdapter(SQL, myAccessConn);

            // Identical to the previous handler: automatic column sizing is off and the same table
            // is bound.
            this.fpSpread1.ActiveSheet.DataAutoSizeColumns = false;
            this.fpSpread1.ActiveSheet.DataMember = "Patients";
            myAccessDataAdapter.Fill(myDataSet, "Patients");
            this.fpSpread1.ActiveSheet.DataSource = myDataSet;
        }
        #endregion       


        private void menuItem75_Click(object sender, EventArgs e)
        {
            // Changes the default style in place, so every cell with no background of its own
            // takes light blue.
            this.fpSpread1.ActiveSheet.DefaultStyle.BackColor = System.Drawing.Color.LightBlue;
        }

        private void menuItem76_Click(object sender, EventArgs e)
        {
            NamedStyle ns = new NamedStyle("Parent");

            // set the backcolor of the style to yellow
            StyleInfo styleInfo = new StyleInfo();
            styleInfo.BackColor = System.Drawing.Color.Yellow;

            // A style named MyStyle that takes its settings from a parent style named Parent, with
            // a yellow background from styleInfo added on top.
            NamedStyle parentIstyle = new NamedStyle("MyStyle", "Parent", styleInfo);

            // set the default style of the sheet to the custom style
            this.fpSpread1.ActiveSheet.DefaultStyle = parentIstyle;
            // Reads back the name of the style just set as default; the label then shows MyStyle.
            string c = this.fpSpread1.ActiveSheet.DefaultStyleName;
            this.label1.Text = "The name of the default style is "+ c;
        }

        private void menuItem78_Click(object sender, EventArgs e)
        {
            // Colors the area of the control beyond the last row and column.
            fpSpread1.ActiveSheet.GrayAreaBackColor = System.Drawing.Color.Red;
        }

        private void menuItem79_Click(object sender, EventArgs e)
        {
            // The same GridLine object is used for both directions, so horizontal and vertical
            // lines look the same.
            GridLine grid = new GridLine(GridLineType.Lowered, System.Drawing.Color.Red);

            this.fpSpread1.ActiveSheet.HorizontalGridLine = grid;
            this.fpSpread1.ActiveSheet.VerticalGridLine = grid;
        }

        private void menuItem80_Click(object sender, EventArgs e)
        {
            // A1 = B1+C1 and C1 = A1*3 refer to each other. Iteration is turned on first so this
            // circular reference is worked out by repeated passes instead of being left
            // unresolved.
            this.fpSpread1.ActiveSheet.Iteration = true;
            this.fpSpread1.ActiveSheet.SetFormula(0, 0, "SUM(B1,C1)");
            this.fpSpread1.ActiveSheet.SetValue(0, 1, 20);
            this.fpSpread1.ActiveSheet.SetFormula(0, 2, "A1*3");
        }

        private void menuItem81_Click(object sender, EventArgs e)
        {
            // These colors apply to the locked cells set just below.
            this.fpSpread1.ActiveSheet.LockBackColor = System.Drawing.Color.Red;
            this.fpSpread1.ActiveSheet.LockForeColor = System.Drawing.Color.Gray;

            // Locks A1:E5, rows 0 to 4 and columns 0 to 4, and gives all 25 cells the same text.
            this.fpSpread1.ActiveSheet.Cells[0, 0, 4, 4].Locked = true;
            this.fpSpread1.ActiveSheet.Cells[0, 0, 4, 4].Text = "Locked";

        }

        private void menuItem82_Click(object sender, EventArgs e)
        {
            this.fpSpread1.ActiveSheet.Iteration = true;
            this.fpSpread1.ActiveSheet.SetValue(0,1, 20);
            // Iteration stops when a pass changes values by less than 5 or after 5 passes. Because
            // A1 = 20 + 3*A1 keeps growing, each pass changes A1 by more than the last, so the
            // 5-pass cap is what ends it.
            this.fpSpread1.ActiveSheet.MaximumChange = 5;
            this.fpSpread1.ActiveSheet.MaximumIterations = 5;
            this.fpSpread1.ActiveSheet.SetFormula(0,2, "A1*3");
            this.fpSpread1.ActiveSheet.SetFormula(0,0, "B1+C1");
        }

        private void menuItem83_Click(object sender, EventArgs e)
        {
            // Merges the cells from row 0, column 0 across 2 rows and 2 columns into one displayed
            // cell covering A1:B2.
            fpSpread1.ActiveSheet.Models.Span.Add(0, 0, 2, 2);
        }

        private void menuItem84_Click(object sender, EventArgs e)
        {
            NamedStyle ns = new NamedStyle();

            ns.BackColor = System.Drawing.Color.LightBlue;

            // The style is added to the sheet's named styles before it becomes the default, so the
            // default refers to a style the sheet already holds.
            fpSpread1.ActiveSheet.NamedStyles.Add(ns);
            
            // Change the default style to the custom style
            fpSpread1.ActiveSheet.DefaultStyle = ns;
        }

        private void menuItem85_Click(object sender, EventArgs e)
        {
            // In row mode the whole row of the active cell is shown as the selection.
            this.fpSpread1.ActiveSheet.OperationMode = OperationMode.RowMode;
        }

        #endregion menu methods 
    }
}
