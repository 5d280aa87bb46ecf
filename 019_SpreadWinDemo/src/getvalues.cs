/*
 * A Windows Forms demo form with two spreadsheet controls side by side. FpSpread1 is laid out as
 * an order-entry form with title rows, labels, spans, image cells, a check box, a combo box and
 * two option-button cells. fpSpread2 is a locked two-column confirmation list. On load,
 * PopulateSpread builds the entry sheet and then InitConfirmSpread builds the confirmation sheet.
 * The button copies values from fixed entry cells into column 1 of the confirmation model. All
 * style work goes through the shared style field: callers reset it, set properties (AddBorder adds
 * to it), then apply it with SetDirectInfo.
 */
using System; 
using System.ComponentModel; 
using System.Drawing; 
using System.IO;
using FarPoint.Win.Spread; 
using FarPoint.Win.Spread.Model; 
using FarPoint.Win;
using FarPoint.Win.Spread.CellType; 
using System.Windows.Forms;

namespace SpreadWinDemo
	{
	public class getvalues : System.Windows.Forms.Form
	{
		private FarPoint.Win.Spread.FpSpread fpSpread2;
		private FarPoint.Win.Spread.SheetView fpSpread2_Sheet1;
		private System.Windows.Forms.Button button1;
		private System.Windows.Forms.Panel panel1; 
		private System.Windows.Forms.Splitter splitter1; 
		private FarPoint.Win.Spread.SheetView FpSpread1_Sheet1; 
		private FarPoint.Win.Spread.FpSpread FpSpread1;
		private System.Windows.Forms.Panel panel2; 
		private System.Windows.Forms.Label label1; 
		private System.ComponentModel.Container components;
		/// <summary>
		/// Kept as fields rather than locals because button1_Click maps the selected option index
		/// back to text through their Items arrays.
		/// </summary>
		private FarPoint.Win.Spread.CellType.MultiOptionCellType creditcard = new FarPoint.Win.Spread.CellType.MultiOptionCellType();
		private FarPoint.Win.Spread.CellType.MultiOptionCellType service = new FarPoint.Win.Spread.CellType.MultiOptionCellType();
		/// <summary>
		/// Scratch style shared by PopulateSpread and its helpers; SetHeaderStyle and LockRow reset
		/// it, so anything a caller set before calling them is lost.
		/// </summary>
		private FarPoint.Win.Spread.StyleInfo style = new FarPoint.Win.Spread.StyleInfo();
		private FarPoint.Win.LineBorder border = new FarPoint.Win.LineBorder(Color.Silver, 1);

		public getvalues()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() 
		{ 
			this.fpSpread2 = new FarPoint.Win.Spread.FpSpread(); 
			this.fpSpread2_Sheet1 = new FarPoint.Win.Spread.SheetView(); 
			this.button1 = new System.Windows.Forms.Button(); 
			this.panel1 = new System.Windows.Forms.Panel(); 
			this.FpSpread1 = new FarPoint.Win.Spread.FpSpread(); 
			this.FpSpread1_Sheet1 = new FarPoint.Win.Spread.SheetView(); 
			this.splitter1 = new System.Windows.Forms.Splitter(); 
			this.panel2 = new System.Windows.Forms.Panel(); 
			this.label1 = new System.Windows.Forms.Label(); 
			((System.ComponentModel.ISupportInitialize)(this.fpSpread2)).BeginInit(); 
			((System.ComponentModel.ISupportInitialize)(this.fpSpread2_Sheet1)).BeginInit(); 
			this.panel1.SuspendLayout(); 
			((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).BeginInit(); 
			((System.ComponentModel.ISupportInitialize)(this.FpSpread1_Sheet1)).BeginInit(); 
			this.panel2.SuspendLayout(); 
			this.SuspendLayout(); 
			// 
			// fpSpread2
			// 
			this.fpSpread2.About = "4.0.2000.2005";
			this.fpSpread2.AccessibleDescription = ""; 
			this.fpSpread2.Dock = System.Windows.Forms.DockStyle.Right; 
			this.fpSpread2.Location = new System.Drawing.Point(562, 0); 
			this.fpSpread2.Name = "fpSpread2"; 
			this.fpSpread2.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
																					this.fpSpread2_Sheet1}); 
			this.fpSpread2.Size = new System.Drawing.Size(240, 484); 
			this.fpSpread2.TabIndex = 2; 
			// 
			// fpSpread2_Sheet1
			// 
			this.fpSpread2_Sheet1.Reset(); 
			this.fpSpread2_Sheet1.SheetName = "Sheet1"; 
			// 
			// button1
			// 
			this.button1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right))); 
			this.button1.Location = new System.Drawing.Point(726, 9); 
			this.button1.Name = "button1"; 
			this.button1.Size = new System.Drawing.Size(90, 27); 
			this.button1.TabIndex = 3; 
			this.button1.Text = "更新";
			this.button1.Click += new System.EventHandler(this.button1_Click); 
			// 
			// panel1
			// 
			this.panel1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right))); 
			this.panel1.Controls.Add(this.FpSpread1); 
			this.panel1.Controls.Add(this.splitter1); 
			this.panel1.Controls.Add(this.fpSpread2); 
			this.panel1.Location = new System.Drawing.Point(10, 55); 
			this.panel1.Name = "panel1"; 
			this.panel1.Size = new System.Drawing.Size(802, 484); 
			this.panel1.TabIndex = 4; 
			// 
			// FpSpread1
			// 
			this.FpSpread1.About = "4.0.2000.2005";
			this.FpSpread1.AccessibleDescription = ""; 
			this.FpSpread1.Dock = System.Windows.Forms.DockStyle.Fill; 
			this.FpSpread1.Location = new System.Drawing.Point(0, 0); 
			this.FpSpread1.Name = "FpSpread1"; 
			this.FpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
																				   this.FpSpread1_Sheet1}); 
			this.FpSpread1.Size = new System.Drawing.Size(559, 484); 
			this.FpSpread1.TabIndex = 4; 
			// 
			// FpSpread1_Sheet1
			// 
			this.FpSpread1_Sheet1.Reset(); 
			this.FpSpread1_Sheet1.SheetName = "Sheet1"; 
			// 
			// splitter1
			// 
			this.splitter1.Dock = System.Windows.Forms.DockStyle.Right; 
			this.splitter1.Location = new System.Drawing.Point(559, 0); 
			this.splitter1.Name = "splitter1"; 
			this.splitter1.Size = new System.Drawing.Size(3, 484); 
			this.splitter1.TabIndex = 3; 
			this.splitter1.TabStop = false; 
			// 
			// panel2
			// 
			this.panel2.BackColor = System.Drawing.Color.Lavender; 
			this.panel2.Controls.Add(this.label1); 
			this.panel2.Location = new System.Drawing.Point(0, 0); 
			this.panel2.Name = "panel2"; 
			this.panel2.Size = new System.Drawing.Size(708, 49); 
			this.panel2.TabIndex = 5; 
			// 
			// label1
			// 
			this.label1.Location = new System.Drawing.Point(42, 6); 
			this.label1.Name = "label1"; 
			this.label1.Size = new System.Drawing.Size(624, 37); 
			this.label1.TabIndex = 2; 
			this.label1.Text = "Spread 可以很方便的从绑定和非绑定数据源获取数据。在下面添加数据，并按更新按钮。数据将会同时出现在右边的 Spread 中。";
			// 
			// getvalues
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(6, 15); 
			this.ClientSize = new System.Drawing.Size(822, 545); 
			this.Controls.Add(this.panel2); 
			this.Controls.Add(this.panel1); 
			this.Controls.Add(this.button1); 
			this.Name = "getvalues"; 
			this.Text = "getvalues"; 
			this.Load += new System.EventHandler(this.getvalues_Load); 
			((System.ComponentModel.ISupportInitialize)(this.fpSpread2)).EndInit(); 
			((System.ComponentModel.ISupportInitialize)(this.fpSpread2_Sheet1)).EndInit(); 
			this.panel1.ResumeLayout(false); 
			((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).EndInit(); 
			((System.ComponentModel.ISupportInitialize)(this.FpSpread1_Sheet1)).EndInit(); 
			this.panel2.ResumeLayout(false); 
			this.ResumeLayout(false); 

		}
		#endregion

		/// <summary>
		/// Builds both sheets when the form loads; button1_Click relies on both being set up, since
		/// it reads FpSpread1 cells and writes into fpSpread2's model.
		/// </summary>
		private void getvalues_Load(object sender, System.EventArgs e)
		{
			PopulateSpread();
			InitConfirmSpread();
		}

		public void PopulateSpread()
		{			
			// A 16-row by 4-column model; every row index from 0 to 15 is used below, and the
			// button reads cells by these fixed positions.
			FarPoint.Win.Spread.Model.DefaultSheetDataModel model = new FarPoint.Win.Spread.Model.DefaultSheetDataModel(16,4);
			this.FpSpread1.Sheets[0].Models.Data = model;

			this.FpSpread1.Sheets[0].SetColumnWidth(0,125);
			this.FpSpread1.Sheets[0].SetColumnWidth(1,80);
			this.FpSpread1.Sheets[0].SetColumnWidth(2,80);
			this.FpSpread1.Sheets[0].SetColumnWidth(3,80);

			this.FpSpread1.Sheets[0].SetRowHeight(15,70);
			// Hiding the column header row and the row header column makes the grid look like a
			// plain form.
			this.FpSpread1.Sheets[0].Models.ColumnHeaderRowAxis.SetVisible(0,false);
			this.FpSpread1.Sheets[0].Models.RowHeaderColumnAxis.SetVisible(0,false);

			// turn off borders and scroll bars
			this.FpSpread1.Sheets[0].DefaultStyle.Border = new FarPoint.Win.EmptyBorder();
			this.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never;
			this.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never;

			// set default font
			this.style.Reset();
			this.style.Font = new System.Drawing.Font("宋体", 10F);
			// Row and column -1 give the sheet-wide default, so every cell starts in a 10-point
			// font unless a later style overrides it.
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(-1,-1, this.style);

			model.SetValue(0,1,"Contact Information");
			// Span.Add takes row, column, row count and column count, so the title fills columns 1
			// to 3 and leaves column 0 for the image set further down.
			this.FpSpread1.Sheets[0].Models.Span.Add(0,1,1,3);
			// Column -1 falls into SetHeaderStyle's non-zero branch, giving the whole row the bold
			// title look.
			SetHeaderStyle(0,-1);
			
			model.SetValue(1,0,"First/Last Name:");
			// The span begins at column 2, so the first name goes in (1,1) and the last name in
			// the merged (1,2)-(1,3); the button reads both separately.
			this.FpSpread1.Sheets[0].Models.Span.Add(1,2,1,2);
			SetHeaderStyle(1,0);

			model.SetValue(2,0,"Company:");
			this.FpSpread1.Sheets[0].Models.Span.Add(2,1,1,3);
			SetHeaderStyle(2,0);

			model.SetValue(3,0,"Address:");
			this.FpSpread1.Sheets[0].Models.Span.Add(3,1,1,3);
			SetHeaderStyle(3,0);

			// No span here, so columns 1, 2 and 3 stay separate cells for city, state and zip; the
			// button copies them to confirmation rows 4, 5 and 6.
			model.SetValue(4,0,"City,St,Zip:");
			SetHeaderStyle(4,0);

			model.SetValue(5,0,"Phone:");
			this.FpSpread1.Sheets[0].Models.Span.Add(5,1,1,3);
			SetHeaderStyle(5,0);

			// Spacer row between sections, merged across all four columns and locked.
			LockRow(6);

			model.SetValue(7,1,"Gift Purchase");
			this.FpSpread1.Sheets[0].Models.Span.Add(7,1,1,3);
			SetHeaderStyle(7,-1);

			model.SetValue(8,0,"This is a gift");
			this.FpSpread1.Sheets[0].Models.Span.Add(8,1,1,3);
			SetHeaderStyle(8,0);

			LockRow(9);

			model.SetValue(10,1,"Shipping");
			SetHeaderStyle(10,-1);

			model.SetValue(11,0,"Ship Via");
			this.FpSpread1.Sheets[0].Models.Span.Add(11,1,1,3);
			SetHeaderStyle(11,0);

			model.SetValue(12,0,"Service");
			this.FpSpread1.Sheets[0].Models.Span.Add(12,1,1,3);
			SetHeaderStyle(12,0);

			LockRow(13);

			model.SetValue(14,1,"Payment");
			SetHeaderStyle(14,-1);

			model.SetValue(15,0,"Choose Payment Method");
			this.FpSpread1.Sheets[0].Models.Span.Add(15,1,1,3);
			SetHeaderStyle(15,0);

			this.style.Reset();
			// Silver border marks the free-text input cells; these eight cells are exactly the
			// text cells the button copies.
			AddBorder();
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(1,1,style);
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(1,2,style);
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(2,1,style);
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(3,1,style);
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(4,1,style);
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(4,2,style);
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(4,3,style);
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(5,1,style);
			this.style.Reset();


			// image cells
			FarPoint.Win.Spread.CellType.GeneralCellType CTImage = new FarPoint.Win.Spread.CellType.GeneralCellType();

			// The name must match an embedded resource in this assembly.
			System.IO.Stream stream = this.GetType().Assembly.GetManifestResourceStream("SpreadWinDemo.contactinfo.gif");
			CTImage.BackgroundImage = new FarPoint.Win.Picture(System.Drawing.Image.FromStream(stream)) ;

			this.style.CellType = CTImage;
			this.style.Locked = true;
			this.style.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
			// Image cells go in column 0 of the title rows 0, 7, 10 and 14, locked and centred.
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(0,0,style);
			this.style.Reset();

			CTImage = new FarPoint.Win.Spread.CellType.GeneralCellType();
			stream = this.GetType().Assembly.GetManifestResourceStream("SpreadWinDemo.giftsm.gif");
			CTImage.BackgroundImage = new FarPoint.Win.Picture(System.Drawing.Image.FromStream(stream)) ;

			this.style.CellType = CTImage;
			this.style.Locked = true;
			this.style.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(7,0,style);
			this.style.Reset();

			CTImage = new FarPoint.Win.Spread.CellType.GeneralCellType();
			stream = this.GetType().Assembly.GetManifestResourceStream("SpreadWinDemo.globe.gif");
			CTImage.BackgroundImage = new FarPoint.Win.Picture(System.Drawing.Image.FromStream(stream)) ;

			this.style.CellType = CTImage;
			this.style.Locked = true;
			this.style.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(10,0,style);
			this.style.Reset();

			CTImage = new FarPoint.Win.Spread.CellType.GeneralCellType();
			stream = this.GetType().Assembly.GetManifestResourceStream("SpreadWinDemo.creditcard.jpg");
			CTImage.BackgroundImage = new FarPoint.Win.Picture(System.Drawing.Image.FromStream(stream)) ;

			this.style.CellType = CTImage;
			this.style.Locked = true;
			this.style.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(14,0,style);
			this.style.Reset();

			this.style.CellType = new FarPoint.Win.Spread.CellType.CheckBoxCellType();
			AddBorder();
			// The check box's text at (8,1) becomes the Gift? entry in the confirmation.
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(8,1,style);

			FarPoint.Win.Spread.CellType.ComboBoxCellType combo = new FarPoint.Win.Spread.CellType.ComboBoxCellType();
			combo.Items = new string[]{"FedEx","UPS","Other"};
			this.style.Reset();
			this.style.CellType = combo;
			AddBorder();
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(11,1,style);

			service.Items = new string[]{"Ground","2-Day","Overnight"};
			service.Orientation = FarPoint.Win.RadioOrientation.Horizontal;
			this.style.Reset();
			this.style.CellType = service;
			AddBorder();
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(12,1,style);
			// Row 12 is made taller to fit the three horizontal option buttons.
			this.FpSpread1.Sheets[0].SetRowHeight(12,35);
			// The click handler treats a negative value as nothing chosen and skips that entry.
			this.FpSpread1.Sheets[0].Cells[12,1].Value = -1;

			creditcard.Items = new string[]{"Visa","MC","AMEX"};
			this.style.Reset();
			this.style.CellType = creditcard;
			AddBorder();
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(15,1,style);
			this.FpSpread1.Sheets[0].Cells[15,1].Value = -1;
		}

		public void InitConfirmSpread()
		{	
			// 12 rows by 2 columns; each row's label in column 0 matches the destrow that
			// button1_Click writes for that field in column 1.
			FarPoint.Win.Spread.Model.ISheetDataModel confirmmodel = new FarPoint.Win.Spread.Model.DefaultSheetDataModel(12,2);
			confirmmodel.SetValue(0,0,"First Name:");
			confirmmodel.SetValue(1,0,"Last Name:");
			confirmmodel.SetValue(2,0,"Company:");
			confirmmodel.SetValue(3,0,"Address:");
			confirmmodel.SetValue(4,0,"City:");
			confirmmodel.SetValue(5,0,"State:");
			confirmmodel.SetValue(6,0,"Zip:");
			confirmmodel.SetValue(7,0,"Phone:");
			confirmmodel.SetValue(8,0,"Gift?:");
			confirmmodel.SetValue(9,0,"Ship Via:");
			confirmmodel.SetValue(10,0,"Service:");
			confirmmodel.SetValue(11,0,"Payment:");

			fpSpread2.Sheets[0].Models.Data = confirmmodel;
			this.fpSpread2.Sheets[0].Models.ColumnHeaderData.SetValue(0,0,"Field");
			this.fpSpread2.Sheets[0].Models.ColumnHeaderData.SetValue(0,1,"Value");
		
			fpSpread2.Sheets[0].Models.RowHeaderColumnAxis.SetVisible(0,false);
			fpSpread2.Sheets[0].Columns[0].Font = new System.Drawing.Font("宋体", 10F,System.Drawing.FontStyle.Italic);
			fpSpread2.Sheets[0].Columns[0].HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
			fpSpread2.Sheets[0].Columns[0].BackColor = System.Drawing.Color.Linen;
			// Both columns are locked, so the confirmation is filled only by button1_Click.
			fpSpread2.Sheets[0].Columns[0].Locked = true;
			fpSpread2.Sheets[0].Columns[0].Width = 100F;
			fpSpread2.Sheets[0].Columns[1].Font = new System.Drawing.Font("宋体", 10F);
			fpSpread2.Sheets[0].Columns[1].Locked = true;
			fpSpread2.Sheets[0].Columns[1].Width = 100F;

			fpSpread2.Sheets[0].ColumnHeader.DefaultStyle.Border = new FarPoint.Win.EmptyBorder();
		}

		/// <summary>
		/// Applies the label style at (row, col). Column 0 gives a centred white label on slate
		/// gray. Any other column, including -1 for the whole row, gives a bold 10-point title in
		/// FpSpread1's font name in wheat. Example: SetHeaderStyle(7,-1) turns row 7 into the Gift
		/// Purchase title row.
		/// </summary>
		public void SetHeaderStyle(int row, int col)
		{
			this.style.Reset();
			this.style.CellType = new FarPoint.Win.Spread.CellType.TextCellType();
			this.style.Locked = true;
			this.style.BackColor = System.Drawing.Color.LightSlateGray;
			this.style.ForeColor = System.Drawing.Color.White;
			if(col == 0)
			{
				this.style.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center;
			}
			else
			{
				this.style.Font = new Font(FpSpread1.Font.Name,10,System.Drawing.FontStyle.Bold);
				this.style.ForeColor = System.Drawing.Color.Wheat;
			}
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(row,col,style);

		}

		/// <summary>
		/// Merges all four columns of the row into one cell and locks the row.
		/// </summary>
		public void LockRow(int row)
		{
			this.FpSpread1.Sheets[0].Models.Span.Add(row,0,1,4);
			this.style.Reset();
			this.style.Locked = true;
			this.FpSpread1.Sheets[0].Models.Style.SetDirectInfo(row,-1,style);
		}

		/// <summary>
		/// Does not reset the style; it adds a 1-pixel silver border to whatever the style already
		/// holds, so callers call it after Reset and after setting the cell type.
		/// </summary>
		public void AddBorder()
		{					
			border = new FarPoint.Win.LineBorder(Color.Silver, 1);
			this.style.Border = border;
			}

		/// <summary>
		/// Writes val into column 1 of destrow; the model needs at least destrow + 1 rows and two
		/// columns, which the 12 by 2 model from InitConfirmSpread provides for rows 0 to 11.
		/// </summary>
		public void AddToConfirmation(int destrow, string val, FarPoint.Win.Spread.Model.ISheetDataModel model)
		{
			model.SetValue(destrow,1,val);
		}

		private void button1_Click(object sender, System.EventArgs e)
		{
			// Works on the model already attached to fpSpread2, so each click overwrites the
			// previous values row by row.
			FarPoint.Win.Spread.Model.ISheetDataModel model = this.fpSpread2.Sheets[0].Models.Data;
			AddToConfirmation(0,this.FpSpread1.Sheets[0].Cells[1,1].Text, model);
			AddToConfirmation(1,this.FpSpread1.Sheets[0].Cells[1,2].Text, model);
			AddToConfirmation(2,this.FpSpread1.Sheets[0].Cells[2,1].Text, model);
			AddToConfirmation(3,this.FpSpread1.Sheets[0].Cells[3,1].Text, model);
			AddToConfirmation(4,this.FpSpread1.Sheets[0].Cells[4,1].Text, model);
			AddToConfirmation(5,this.FpSpread1.Sheets[0].Cells[4,2].Text, model);
			AddToConfirmation(6,this.FpSpread1.Sheets[0].Cells[4,3].Text, model);
			AddToConfirmation(7,this.FpSpread1.Sheets[0].Cells[5,1].Text, model);
			AddToConfirmation(8,this.FpSpread1.Sheets[0].Cells[8,1].Text, model);
			AddToConfirmation(9,this.FpSpread1.Sheets[0].Cells[11,1].Text, model);

			// The option cell holds the chosen index. For example, picking 2-Day gives 1, and
			// service.Items[1] is "2-Day", which goes to row 10. With no choice, row 10 keeps
			// whatever it held before.
			if((int)this.FpSpread1.Sheets[0].Cells[12,1].Value >= 0)
			{
				object tmp = this.FpSpread1.Sheets[0].Cells[12,1].Value;
				int index = (int)tmp;
				AddToConfirmation(10,service.Items[index], model);
			}

			// Same index-to-text mapping for the payment options, written to confirmation row 11.
			if((int)this.FpSpread1.Sheets[0].Cells[15,1].Value >= 0)
			{
				object tmp = this.FpSpread1.Sheets[0].Cells[15,1].Value;
				int index = (int)tmp;
				AddToConfirmation(11,creditcard.Items[index], model);
			}

			this.fpSpread2.Sheets[0].Models.Data = model;
		}
	}
}
