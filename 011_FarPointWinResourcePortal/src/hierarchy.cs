/*
 * Shows a three-level expandable grid of students, their classes and each class's weekly grades,
 * built from an in-memory DataSet. On Load the color fields are set first, then InitData builds
 * three tables joined by two relations, then InitSpread binds the root sheet to the Students
 * table. Each time the grid creates a child sheet for an expanded row, the ChildViewCreated
 * handler passes it to SetChildViewStyle, which styles it according to the relation that produced
 * it. The color fields are shared state, read by both InitSpread and SetChildViewStyle, so they
 * must be assigned before either runs.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Resources;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.CellType;
namespace FarPoint.Win.ResourcePortal
{
	public class hierarchy : System.Windows.Forms.Form
	{
		private FarPoint.Win.Spread.FpSpread fpSpread1;
		private System.Windows.Forms.Label label6;
		private System.Windows.Forms.Label label7;
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
		/// <summary>
		/// Alternating row colors for the root sheet; altcolor0 is also the background of the image
		/// and Subject columns in Class child sheets. Like the other color fields, it stays
		/// Color.Empty until hierarchy_Load assigns it.
		/// </summary>
		private System.Drawing.Color altcolor0;
		private System.Drawing.Color altcolor1;
		/// <summary>
		/// Header, row header and corner color for Class child sheets; childheader1 plays the same
		/// role for Grades child sheets.
		/// </summary>
		private System.Drawing.Color childheader0;
		private System.Drawing.Color childheader1;

		/// <summary>
		/// Holds the Students, Class and Grades tables and their two relations; the root sheet is
		/// bound to it in InitSpread.
		/// </summary>
		System.Data.DataSet myDataSet = new System.Data.DataSet();
		private FarPoint.Win.Spread.SheetView fpSpread1_Sheet1;
        private Panel Panel1;

		public hierarchy()
		{			
			InitializeComponent();
            // Runs after InitializeComponent, because the panel and both labels exist only once it
            // has created them.
            LayoutHelper.RelayoutPanel(this.Panel1, this.label6, this.label7);
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		/// <summary>
		/// Creates the grid, panel and labels, and wires the ChildViewCreated and Load handlers.
		/// The longer label text is read from the form's resources.
		/// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources =
                new System.ComponentModel.ComponentResourceManager(typeof(hierarchy));
            this.fpSpread1 = new FarPoint.Win.Spread.FpSpread();
            this.fpSpread1_Sheet1 = new FarPoint.Win.Spread.SheetView();
            this.Panel1 = new System.Windows.Forms.Panel();
            this.label6 = new System.Windows.Forms.Label();
            this.label7 = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.fpSpread1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.fpSpread1_Sheet1)).BeginInit();
            this.Panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // fpSpread1
            // 
            this.fpSpread1.AccessibleDescription = "";
            this.fpSpread1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.fpSpread1.Location = new System.Drawing.Point(10, 122);
            this.fpSpread1.Name = "fpSpread1";
            this.fpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
            this.fpSpread1_Sheet1});
            this.fpSpread1.Size = new System.Drawing.Size(467, 428);
            this.fpSpread1.TabIndex = 0;
            this.fpSpread1.ChildViewCreated += new FarPoint.Win.Spread.ChildViewCreatedEventHandler(this.fpSpread1_ChildViewCreated);
            // 
            // fpSpread1_Sheet1
            // 
            this.fpSpread1_Sheet1.Reset();
            this.fpSpread1_Sheet1.SheetName = "Sheet1";
            // Formulas and custom names must be loaded with R1C1 reference style
            this.fpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
            this.fpSpread1_Sheet1.PrintInfo.ZoomFactor = 1F;
            this.fpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
            // 
            // Panel1
            // 
            this.Panel1.BackColor = System.Drawing.Color.Lavender;
            this.Panel1.Controls.Add(this.label6);
            this.Panel1.Controls.Add(this.label7);
            this.Panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.Panel1.Location = new System.Drawing.Point(0, 0);
            this.Panel1.Name = "Panel1";
            this.Panel1.Size = new System.Drawing.Size(486, 115);
            this.Panel1.TabIndex = 24;
            // 
            // label6
            //     
            this.label6.AutoSize = true;
            this.label6.Dock = System.Windows.Forms.DockStyle.Top;
            this.label6.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.label6.ForeColor = System.Drawing.Color.Black;
            this.label6.Location = new System.Drawing.Point(0, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(124, 30);
            this.label6.TabIndex = 1;
            this.label6.Text = "级联";
            // 
            // label7
            //     
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.label7.ForeColor = System.Drawing.Color.Black;
            this.label7.Location = new System.Drawing.Point(1, 28);
            this.label7.Name = "label7";
            this.label7.Padding = new System.Windows.Forms.Padding(0, 5, 0, 0);
            this.label7.Size = new System.Drawing.Size(771, 57);
            this.label7.TabIndex = 2;
            this.label7.Text = resources.GetString("label7.Text");
            // 
            // hierarchy
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(6, 15);
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(486, 565);
            this.Controls.Add(this.Panel1);
            this.Controls.Add(this.fpSpread1);
            this.Name = "hierarchy";
            this.Text = "hierarchy";
            this.Load += new System.EventHandler(this.hierarchy_Load);
            ((System.ComponentModel.ISupportInitialize)(this.fpSpread1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.fpSpread1_Sheet1)).EndInit();
            this.Panel1.ResumeLayout(false);
            this.Panel1.PerformLayout();
            this.ResumeLayout(false);
        }

		/// <summary>
		/// Order matters: the colors must be set before InitSpread copies them into the alternating
		/// rows, and InitData must create the "Students" table before InitSpread names it as the
		/// DataMember.
		/// </summary>
		private void hierarchy_Load(object sender, System.EventArgs e)
		{
			altcolor0 = System.Drawing.Color.Beige;
			altcolor1 = System.Drawing.Color.LavenderBlush;
			childheader0 = System.Drawing.Color.DarkSeaGreen;
			childheader1 = System.Drawing.Color.Tan;
		
			InitData();
			InitSpread();
		
		}
		/// <summary>
		/// Calling this a second time on the same DataSet throws, because Tables.Add rejects a
		/// table name that already exists.
		/// </summary>
		public void InitData()
		{
		
						
			// Initialize Students DataTable and
			// add it to the DataSet.
			System.Data.DataTable MyStudents = myDataSet.Tables.Add("Students");
			// Column order LastName, FirstName, id is relied on by InitSpread, which sizes columns
			// 0 and 1 and hides column 2.
			MyStudents.Columns.AddRange(new System.Data.DataColumn[3]
				{new System.Data.DataColumn("LastName", typeof(System.String)),
					new System.Data.DataColumn("FirstName", typeof(System.String)),
					new System.Data.DataColumn("id", System.Type.GetType("System.Int32"))});
			MyStudents.Rows.Add(new object[3]{"Jane","Mary",0});
			MyStudents.Rows.Add(new object[3]{"Rodglet","Jonnny",1});					
			MyStudents.Rows.Add(new object[3]{"Steris","Pat",2});
			
			// Initialize Class DataTable and
			// add it to the DataSet.
			System.Data.DataTable	MyClass = myDataSet.Tables.Add("Class");

			// owner-subject joins the student id and subject into one string key, for example
			// "1-Math" for student 1's Math class, so that Grades can relate to Class through a
			// single column.
			MyClass.Columns.AddRange(new System.Data.DataColumn[3]
				{new System.Data.DataColumn("Subject", System.Type.GetType("System.String")),
					new System.Data.DataColumn("owner", System.Type.GetType("System.Int32")),
					new System.Data.DataColumn("owner-subject", System.Type.GetType("System.String"))});
			
			// Add data rows to Class DataTable.
			MyClass.Rows.Add(new object[3]{"Math",0,"0-Math"});
			MyClass.Rows.Add(new object[3]{"English",0,"0-English"});
			MyClass.Rows.Add(new object[3]{"History",0,"0-History"});
			MyClass.Rows.Add(new object[3]{"Music",0,"0-Music"});
			MyClass.Rows.Add(new object[3]{"Science",0,"0-Science"});
			MyClass.Rows.Add(new object[3]{"Math",1,"1-Math"});
			MyClass.Rows.Add(new object[3]{"English",1,"1-English"});
			MyClass.Rows.Add(new object[3]{"History",1,"1-History"});
			MyClass.Rows.Add(new object[3]{"Music",1,"1-Music"});
			MyClass.Rows.Add(new object[3]{"Science",1,"1-Science"});					
			MyClass.Rows.Add(new object[3]{"Math",2,"2-Math"});
			MyClass.Rows.Add(new object[3]{"English",2,"2-English"});
			MyClass.Rows.Add(new object[3]{"History",2,"2-History"});
			MyClass.Rows.Add(new object[3]{"Music",2,"2-Music"});
			MyClass.Rows.Add(new object[3]{"Science",2,"2-Science"});
		
			// Initialize Grades DataTable and
			// add it to the DataSet.
			System.Data.DataTable	MyGrades = myDataSet.Tables.Add("Grades");
			// Nine columns: seven week scores at indexes 0 to 6, then Subject and owner-subject at
			// 7 and 8, which the Grades child view hides.
			MyGrades.Columns.AddRange(new System.Data.DataColumn[9]
				{new System.Data.DataColumn("Week 1", System.Type.GetType("System.String")),
					new System.Data.DataColumn("Week 2", System.Type.GetType("System.String")),
					new System.Data.DataColumn("Week 3", System.Type.GetType("System.String")),
					new System.Data.DataColumn("Week 4", System.Type.GetType("System.String")),
					new System.Data.DataColumn("Week 5", System.Type.GetType("System.String")),
					new System.Data.DataColumn("Week 6", System.Type.GetType("System.String")),
					new System.Data.DataColumn("Week 7", System.Type.GetType("System.String")),
					new System.Data.DataColumn("Subject", System.Type.GetType("System.String")),
					new System.Data.DataColumn("owner-subject", System.Type.GetType("System.String"))});
			
			// Add data rows to Grades DataTable.
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","Math","0-Math"});
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","English","0-English"});
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","History","0-History"});
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","Music","0-Music"});
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","Science","0-Science"});
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","Math","1-Math"});
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","English","1-English"});
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","History","1-History"});
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","Music","1-Music"});
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","Science","1-Science"});
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","Math","2-Math"});
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","English","2-English"});
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","History","2-History"});
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","Music","2-Music"});
			MyGrades.Rows.Add(new object[9]{"76","80","85","89","90","93","99","Science","2-Science"});					

			// set up parent child relationships
			myDataSet.Relations.Add("Class",			
				MyStudents.Columns["id"],
				MyClass.Columns["owner"]);
			// The relation names "Class" and "Grades" are matched literally against
			// ParentRelationName in SetChildViewStyle, so renaming either one leaves its child
			// sheets unstyled. This overload also creates constraints, so parent id and
			// owner-subject values must be unique.
			myDataSet.Relations.Add("Grades",			
				MyClass.Columns["owner-subject"],
				MyGrades.Columns["owner-subject"]);
		}
		/// <summary>
		/// Styles only the root sheet, Sheets[0]; child sheets are styled separately as they are
		/// created.
		/// </summary>
		public void InitSpread()
		{
			//set root view(need to be the first sheet)
			fpSpread1.Sheets[0].OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly;
			fpSpread1.Sheets[0].DataSource = this.myDataSet;
			// Selects the Students table inside myDataSet; the two relations then make its rows
			// expandable.
			fpSpread1.Sheets[0].DataMember = "Students";
			fpSpread1.Sheets[0].DefaultStyle.Font = new System.Drawing.Font("宋体", 8);
			fpSpread1.Sheets[0].ColumnHeader.DefaultStyle.Font = new System.Drawing.Font("宋体", 8);
			fpSpread1.Sheets[0].RowHeader.DefaultStyle.Font = new System.Drawing.Font("宋体", 8);
			fpSpread1.Sheets[0].AlternatingRows[0].BackColor = System.Drawing.Color.BlueViolet;
			fpSpread1.Sheets[0].AlternatingRows[0].BackColor = this.altcolor0;
			fpSpread1.Sheets[0].AlternatingRows[1].BackColor = this.altcolor1;
			// Sets the width of the row header column to 40.
			fpSpread1.Sheets[0].Models.RowHeaderColumnAxis.SetSize(0,40F);
			fpSpread1.Sheets[0].SetColumnWidth(0, 150F);
			fpSpread1.Sheets[0].SetColumnWidth(1, 310F);
			// Hides id, the key column that the Class relation matches on.
			fpSpread1.Sheets[0].Columns[2].Visible = false;
		}
		/// <summary>
		/// Builds five cell types, each showing one embedded subject image. The images are read
		/// again on every call. The resource names must match the embedded files exactly:
		/// GetManifestResourceStream returns null for an unknown name, and the image load then
		/// fails.
		/// </summary>
		public void SetChildViewStyle(FarPoint.Win.Spread.SheetView sv)
		{
			FarPoint.Win.Spread.CellType.GeneralCellType gct1 = new FarPoint.Win.Spread.CellType.GeneralCellType();
		
			FarPoint.Win.Spread.CellType.GeneralCellType gct2 = new FarPoint.Win.Spread.CellType.GeneralCellType();
		
			FarPoint.Win.Spread.CellType.GeneralCellType gct3 = new FarPoint.Win.Spread.CellType.GeneralCellType();
			FarPoint.Win.Spread.CellType.GeneralCellType gct4 = new FarPoint.Win.Spread.CellType.GeneralCellType();
			FarPoint.Win.Spread.CellType.GeneralCellType gct5 = new FarPoint.Win.Spread.CellType.GeneralCellType();
			//load image
			System.IO.Stream st1 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.math.gif");
            gct1.BackgroundImage = new FarPoint.Win.Picture(System.Drawing.Image.FromStream(st1));
			gct1.CancelEditing();

            
			System.IO.Stream st2 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.english.gif");            
            gct2.BackgroundImage = new FarPoint.Win.Picture(System.Drawing.Image.FromStream(st2));
			gct2.CancelEditing();

			System.IO.Stream st3 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.history.gif");
            gct3.BackgroundImage = new FarPoint.Win.Picture(System.Drawing.Image.FromStream(st3));
			gct3.CancelEditing();

			System.IO.Stream st4 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.music.gif");
            gct4.BackgroundImage = new FarPoint.Win.Picture(System.Drawing.Image.FromStream(st4));
			gct4.CancelEditing();

			System.IO.Stream st5 = this.GetType().Assembly.GetManifestResourceStream("FarPoint.Win.ResourcePortal.science.gif");
            gct5.BackgroundImage = new FarPoint.Win.Picture(System.Drawing.Image.FromStream(st5));
			gct5.CancelEditing();
			
			// Turns off automatic column sizing and automatic cell types taken from the data, so
			// the widths and image cell types set below are the ones shown.
			sv.DataAutoSizeColumns = false;
			sv.DataAutoCellTypes = false;

			// Any relation name other than the two cases leaves the sheet unstyled.
			switch (sv.ParentRelationName)
			{
				case "Class":
					// The bound Class table gives 3 columns. Inserting the image column at index 0
					// makes 4, with Subject at 1, owner at 2 and owner-subject at 3. The check
					// keeps a second image column from being added if the same sheet is styled
					// again.
					if (sv.ColumnCount != 4)
					{
                        sv.Columns.Add(0, 1);
                        sv.Columns[0].Width = 25;
                        sv.Columns[0].BackColor = this.altcolor0;
                        // Images are matched by row position, not by the Subject value: rows 0 to
                        // 4 get Math, English, History, Music and Science, which is the order each
                        // student's five Class rows were added in InitData.
                        sv.Cells[0, 0].CellType = gct1;
                        sv.Cells[1, 0].CellType = gct2;
                        sv.Cells[2, 0].CellType = gct3;
                        sv.Cells[3, 0].CellType = gct4;
                        sv.Cells[4, 0].CellType = gct5;
						sv.Columns[2].Visible = false;
						sv.Columns[3].Visible = false;		
					}
					sv.ColumnHeader.DefaultStyle.Font = new System.Drawing.Font("宋体",
						8, System.Drawing.FontStyle.Italic );
					sv.ColumnHeader.DefaultStyle.HorizontalAlignment =
						FarPoint.Win.Spread.CellHorizontalAlignment.Left;
					sv.ColumnHeader.DefaultStyle.BackColor =
						this.childheader0;
					sv.ColumnHeader.DefaultStyle.Border
                        = new FarPoint.Win.EmptyBorder();
					sv.RowHeader.DefaultStyle.BackColor = 
						this.childheader0;
					// Leaves the row header cells blank instead of numbering them.
					sv.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank;
					sv.SheetCornerStyle.BackColor = this.childheader0;
					sv.SheetCornerStyle.Border
                        = new FarPoint.Win.EmptyBorder();
					// After the insert, column 1 holds Subject, so it is widened to 390 next to
					// the 25-wide image column.
					sv.Columns[1].BackColor = this.altcolor0;
					sv.Columns[1].Width = 390;
					for (int r =0; r <= sv.RowCount-1; r++)
					{
						sv.Rows[r].Height = 25;
					}
					break;
				case "Grades":
					// Gives all nine columns a width of 50, then hides Subject and owner-subject
					// so that only the seven week columns remain visible.
					for (int c=0; c <= sv.ColumnCount-1 ; c++)		
					{
						sv.Columns[c].Width=50;
					}
					sv.Columns[7].Visible = false;
					sv.Columns[8].Visible = false;
					sv.ColumnHeader.DefaultStyle.Font = new System.Drawing.Font("宋体",8,System.Drawing.FontStyle.Italic );
					sv.ColumnHeader.DefaultStyle.Border
						= new FarPoint.Win.EmptyBorder();
					sv.ColumnHeader.DefaultStyle.BackColor = 
						this.childheader1;
					// Set the sheet corner.
					sv.SheetCornerStyle.BackColor = this.childheader1;
					sv.SheetCornerStyle.Border
                        = new FarPoint.Win.EmptyBorder();
					// Set the row header style.
					sv.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank;
					sv.RowHeader.DefaultStyle.Border = new FarPoint.Win.EmptyBorder();
					sv.RowHeader.DefaultStyle.BackColor =
						this.childheader1;					
					for (int r =0; r <= sv.RowCount-1; r++)
					{
						sv.Rows[r].Height = 20;
					}
			
					break;
			

			}			
		}

		/// <summary>
		/// Raised for each child sheet the grid creates when a row is expanded; all styling of that
		/// sheet is done by SetChildViewStyle.
		/// </summary>
		private void fpSpread1_ChildViewCreated(object sender, FarPoint.Win.Spread.ChildViewCreatedEventArgs e)
		{
			SetChildViewStyle(e.SheetView);
		}

	}
}
