/*
 * Builds a small framing price quote in a spreadsheet control, where a picture cell gets a border
 * whose style, color and matte are chosen in other cells. Borders_Load sets up cell types,
 * starting values and formulas, calls DoBorder once for the defaults, and then sizes the control
 * to fit. The three editor event handlers read the current choices back from fixed cells and pass
 * them to DoBorder. Those cells are the style index at row 0 column 1, the colors at rows 1 and 2
 * of column 1, and the matte flag at row 2 column 0. DoBorder applies the border to the picture at
 * row 3 column 2 and writes the base price, from which formulas derive tax and total.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using FarPoint.Win.Spread;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Reflection;

namespace FarPoint.Win.ResourcePortal
{
	/// <summary>
	/// Summary description for Borders.
	/// </summary>
	public class Borders : System.Windows.Forms.Form
	{
		private FarPoint.Win.Spread.FpSpread fpSpread1;
		private FarPoint.Win.Spread.SheetView sheetView1;
		private System.Windows.Forms.Panel Panel1;
		private System.Windows.Forms.Label Label1;
		private System.Windows.Forms.Label Label2;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// InitializeComponent must run first so the panel and labels exist before LayoutHelper
		/// rearranges them; the spread is then docked to the top, so its designer Location no
		/// longer applies.
		/// </summary>
		public Borders()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
			LayoutHelper.RelayoutPanel(Panel1,Label1,Label2);
			fpSpread1.Dock = DockStyle.Top;
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Only managed components are released when disposing is true; the base class is
			// always called.
			if( disposing )
			{
				if(components != null)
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
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Borders));
			this.fpSpread1 = new FarPoint.Win.Spread.FpSpread();
			this.sheetView1 = new FarPoint.Win.Spread.SheetView();
			this.Panel1 = new System.Windows.Forms.Panel();
			this.Label1 = new System.Windows.Forms.Label();
			this.Label2 = new System.Windows.Forms.Label();
			((System.ComponentModel.ISupportInitialize)(this.fpSpread1)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.sheetView1)).BeginInit();
			this.Panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// fpSpread1
			// 
			this.fpSpread1.About = "4.0.0.2005";
			this.fpSpread1.AccessibleDescription = "";
			this.fpSpread1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
			this.fpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never;
			this.fpSpread1.Location = new System.Drawing.Point(12, 106);
			this.fpSpread1.Name = "fpSpread1";
			this.fpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
																				   this.sheetView1});
			this.fpSpread1.Size = new System.Drawing.Size(500, 353);
			this.fpSpread1.TabIndex = 0;
			this.fpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never;
			this.fpSpread1.EditChange += new FarPoint.Win.Spread.EditorNotifyEventHandler(this.fpSpread1_EditChange);
			this.fpSpread1.ComboSelChange += new FarPoint.Win.Spread.EditorNotifyEventHandler(this.fpSpread1_ComboSelChange);
			this.fpSpread1.ButtonClicked += new FarPoint.Win.Spread.EditorNotifyEventHandler(this.fpSpread1_ButtonClicked);
			// 
			// sheetView1
			// 
			this.sheetView1.Reset();
			this.sheetView1.SheetName = "Sheet1";
			this.sheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
			this.sheetView1.VisualStyles = FarPoint.Win.VisualStyles.Off;
			this.sheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
			// 
			// Panel1
			// 
			this.Panel1.BackColor = System.Drawing.Color.Lavender;
			this.Panel1.Controls.Add(this.Label1);
			this.Panel1.Controls.Add(this.Label2);
			this.Panel1.Dock = System.Windows.Forms.DockStyle.Top;
			this.Panel1.Location = new System.Drawing.Point(0, 0);
			this.Panel1.Name = "Panel1";
			this.Panel1.Size = new System.Drawing.Size(894, 100);
			this.Panel1.TabIndex = 5;
			// 
			// Label1
			// 
			this.Label1.AutoSize = true;
			this.Label1.Dock = System.Windows.Forms.DockStyle.Top;
			this.Label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.Label1.ForeColor = System.Drawing.Color.Black;
			this.Label1.Location = new System.Drawing.Point(0, 0);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(76, 24);
			this.Label1.TabIndex = 1;
			this.Label1.Text = "边框";
			// 
			// Label2
			// 
			this.Label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.Label2.ForeColor = System.Drawing.Color.Black;
			this.Label2.Location = new System.Drawing.Point(1, 24);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(642, 50);
			this.Label2.TabIndex = 2;
			this.Label2.Text = resources.GetString("Label2.Text");
			// 
			// Borders
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(894, 582);
			this.Controls.Add(this.Panel1);
			this.Controls.Add(this.fpSpread1);
			this.Name = "Borders";
			this.Text = "Borders";
			this.Load += new System.EventHandler(this.Borders_Load);
			((System.ComponentModel.ISupportInitialize)(this.fpSpread1)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.sheetView1)).EndInit();
			this.Panel1.ResumeLayout(false);
			this.Panel1.PerformLayout();
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Only the picker being edited carries the new color, so the other color is read back from
		/// its cell. If the edited row is neither 1 nor 2, both colors stay Color.Empty.
		/// </summary>
		private void fpSpread1_EditChange(object sender, FarPoint.Win.Spread.EditorNotifyEventArgs e)
		{
			if (e.EditingControl is FpColorPicker)
			{
				int type =(int)fpSpread1.ActiveSheet.Cells[0,1].Value;
				Color c1 = Color.Empty;
				Color c2 = Color.Empty;
				if (e.Row == 1)
				{
					c1 = ((FpColorPicker)e.EditingControl).Color;
					c2 = (Color)fpSpread1.ActiveSheet.Cells[2,1].Value;
				}
				else if (e.Row == 2)
				{
					c2 = ((FpColorPicker)e.EditingControl).Color;
					c1 = (Color)fpSpread1.ActiveSheet.Cells[1,1].Value;
				}
				bool matte = (bool)fpSpread1.ActiveSheet.Cells[2,0].Value;
				// Ending the edit before redrawing stores the picked color in its cell, so later
				// handlers that read the cell see it.
				fpSpread1.StopCellEditing();
				
				DoBorder(type,c1,matte,c2);
			}
		}


		/// <summary>
		/// The checkbox branch takes the matte flag from the editor's Checked state rather than
		/// from cell [2,0]. The other branch handles the image-picking button in row 1.
		/// </summary>
		private void fpSpread1_ButtonClicked(object sender, FarPoint.Win.Spread.EditorNotifyEventArgs e)
		{
			if (e.EditingControl is FpCheckBox)
			{
			FpCheckBox cbox = (FpCheckBox)e.EditingControl;
			Color cfg =(Color)fpSpread1.ActiveSheet.Cells[1,1].Value;
			Color ccontrast = (Color)fpSpread1.ActiveSheet.Cells[2,1].Value;
			int type = (int)fpSpread1.ActiveSheet.Cells[0,1].Value;
			DoBorder(type,cfg,cbox.Checked,ccontrast);
			}
			else if (e.Row == 1)
			{		
				
				OpenFileDialog openFileDialog1 = new OpenFileDialog();
				openFileDialog1.Filter = "Image Files(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF|All files (*.*)|*.*" ;
				openFileDialog1.FilterIndex = 0;
				if(openFileDialog1.ShowDialog() == DialogResult.OK)
				{
					// The loaded image replaces the picture in [3,2], and the border is reapplied
					// using the current choices.
					Image image1 = Image.FromFile(openFileDialog1.FileName);
					fpSpread1.ActiveSheet.Cells[3,2].Value= image1;
					int type = (int)fpSpread1.ActiveSheet.Cells[0,1].Value;
					Color cfg =(Color)fpSpread1.ActiveSheet.Cells[1,1].Value;
					Color ccontrast = (Color)fpSpread1.ActiveSheet.Cells[2,1].Value;
					bool matte = (bool)fpSpread1.ActiveSheet.Cells[2,0].Value;
					DoBorder(type,cfg,matte,ccontrast);
				}
			}
		}

		/// <summary>
		/// The combo's EditorValue is Index, so SelectedIndex maps directly to DoBorder's type: 0
		/// Solid, 1 Antique, 2 Glossy.
		/// </summary>
		private void fpSpread1_ComboSelChange(object sender, FarPoint.Win.Spread.EditorNotifyEventArgs e)
		{
			if (e.Row == 0 && e.Column == 1)
			{
				int type =((FpCombo)e.EditingControl).SelectedIndex;
				Color cfg =(Color)fpSpread1.ActiveSheet.Cells[1,1].Value;
				Color ccontrast = (Color)fpSpread1.ActiveSheet.Cells[2,1].Value;
				bool matte = (bool)fpSpread1.ActiveSheet.Cells[2,0].Value;
				DoBorder(type,cfg,matte,ccontrast);
			}
		}

		/// <summary>
		/// Picks a border class and base price by type and adds 9.99 for a matte. For example, type
		/// 1 with a matte gives 19.99 + 9.99 = 29.98; the tax formula then gives 4.497 and the
		/// total 34.477. Any other type leaves b null and the price at 0, or 9.99 with a matte.
		/// </summary>
		private void DoBorder(int type, Color c, bool matte, Color matteColor)
		{
			IBorder b=null;
			decimal price = 0.0m;
			switch(type)
			{
				case 0:
					 b = new LineBorderNew(c,matte,matteColor);
					price = 12.99m;
					break;
				case 1:
					 b = new AntiqueBorder(c,matte,matteColor);
					price = 19.99m;
					break;
				case 2:
					b = new GlossyBorder(c,matte,matteColor);
					price = 17.99m;
					break;
			}
				if (matte)
					price = price + 9.99m;

				

				fpSpread1.ActiveSheet.Cells[4,1].Value = price;
				fpSpread1.ActiveSheet.Cells[3,2].Border = b;
			
			// Refits the label, button and value columns, since the price text can change their
			// widths.
			fpSpread1.ActiveSheet.SetColumnWidth(1,(int)fpSpread1.ActiveSheet.GetPreferredColumnWidth(1,true));
			fpSpread1.ActiveSheet.SetColumnWidth(4,(int)fpSpread1.ActiveSheet.GetPreferredColumnWidth(4,true));
			fpSpread1.ActiveSheet.SetColumnWidth(0,(int)fpSpread1.ActiveSheet.GetPreferredColumnWidth(0,true));
		}
		private void Borders_Load(object sender, System.EventArgs e)
		{
			fpSpread1.FocusRenderer = null;
			fpSpread1.ActiveSheet.RowHeaderVisible = false;
			fpSpread1.ActiveSheet.ColumnHeaderAutoText = HeaderAutoText.Blank;
			fpSpread1.ActiveSheet.RowHeaderAutoText = HeaderAutoText.Blank;
			fpSpread1.ActiveSheet.HorizontalGridLine = new GridLine(GridLineType.None);
			fpSpread1.ActiveSheet.VerticalGridLine = new GridLine(GridLineType.None);

			// The quote uses a fixed 7×6 grid, and every handler addresses cells by these
			// positions.
			fpSpread1.ActiveSheet.Columns.Count=6;
			fpSpread1.ActiveSheet.Rows.Count=7;

			fpSpread1.ActiveSheet.Cells[0,0].Text="边框风格...";

			ComboBoxCellType t = new ComboBoxCellType();
			t.Items = new string[] {"Solid","Antique","Glossy"};
			t.EditorValue = EditorValue.Index;
			// The value 0 is an index into Items, because EditorValue is set to Index.
			fpSpread1.ActiveSheet.Cells[0,1].CellType = t;
			fpSpread1.ActiveSheet.Cells[0,1].Value = 0;
			fpSpread1.ActiveSheet.Cells[1,0].Text = "选择颜色...";
			ColorPickerCellType cbox = new ColorPickerCellType();
			cbox.DropDown  = true;
			// Both cells in rows 1–2 of column 1 are color pickers: row 1 holds the frame color
			// and row 2 the matte color.
			fpSpread1.ActiveSheet.Cells[1,1,2,1].CellType = cbox;
			fpSpread1.ActiveSheet.Cells[1,1].Value = Color.SandyBrown;
			fpSpread1.ActiveSheet.Cells[2,1].Value  = Color.White;

			Stream FileStream = Assembly.GetExecutingAssembly().GetManifestResourceStream("FarPoint.Win.ResourcePortal.babyd.PNG");
			// If the embedded image is missing, the picture cell stays empty, but it still gets
			// its cell type and border.
			if (FileStream != null) { fpSpread1.ActiveSheet.Cells[3, 2].Value = new Bitmap(FileStream); }

			ImageCellType m = new ImageCellType(RenderStyle.Stretch);
			fpSpread1.ActiveSheet.Cells[3,2].Locked = true;
			fpSpread1.ActiveSheet.Cells[3,2].CellType = m;
			fpSpread1.ActiveSheet.Cells[3,2].HorizontalAlignment = CellHorizontalAlignment.Center;
			fpSpread1.ActiveSheet.Cells[3,2].VerticalAlignment = CellVerticalAlignment.Center;

			CheckBoxCellType c = new CheckBoxCellType();
			c.Caption="添加衬边";
			fpSpread1.ActiveSheet.Cells[2,0].CellType=c;
			fpSpread1.ActiveSheet.Cells[2,0].Value = true;

			CurrencyCellType u = new CurrencyCellType();
			fpSpread1.ActiveSheet.Cells[4,1,6,1].CellType = u;

			ButtonCellType btn = new ButtonCellType();
			btn.Text = "校对";
			fpSpread1.ActiveSheet.Cells[6,4].CellType=btn;

			ButtonCellType btn2 = new ButtonCellType();
			btn2.Text = "选择图片";
			fpSpread1.ActiveSheet.Cells[1,4].CellType=btn2;

			fpSpread1.ActiveSheet.Cells[3,0,6,2].Locked = true;

			fpSpread1.ActiveSheet.Cells[4,0].Text = "价格";
			fpSpread1.ActiveSheet.Cells[5,0].Text = "税";
			fpSpread1.ActiveSheet.Cells[6,0].Text = "总计";

			fpSpread1.ActiveSheet.Cells[5,1].Border = new underlineborder(2, null);
			// In A1 style, B5 is the price cell [4,1], so tax is 15% of the price and the total in
			// B7 adds B5 and B6.
			fpSpread1.ActiveSheet.Cells[5,1].Formula=".15*B5";
			fpSpread1.ActiveSheet.Cells[6,1].Formula = "B5+B6";
			// The price, tax and total rows stay pinned at the bottom of the sheet.
			fpSpread1.ActiveSheet.FrozenTrailingRowCount = 3;
			// The picture column and row are sized to the image's preferred size, so this step
			// must come after the image is placed.
			fpSpread1.ActiveSheet.SetColumnWidth(2,fpSpread1.ActiveSheet.GetPreferredCellSize(3,2).Width);
			fpSpread1.ActiveSheet.SetRowHeight(3,fpSpread1.ActiveSheet.GetPreferredCellSize(3,2).Height);
			fpSpread1.ActiveSheet.SetColumnWidth(3,5);
			fpSpread1.ActiveSheet.ColumnHeader.Cells[0,0].ColumnSpan = 6;
			fpSpread1.ActiveSheet.ColumnHeader.Cells[0,0].HorizontalAlignment = CellHorizontalAlignment.Center;
			fpSpread1.ActiveSheet.ColumnHeader.Cells[0,0].Text="Contoso Framing Service";
			fpSpread1.ActiveSheet.ColumnHeader.Cells[0,0].ForeColor = Color.Orange;
			fpSpread1.ActiveSheet.ColumnHeader.Cells[0,0].Font = new Font("宋体", 14.0F, (FontStyle.Bold | FontStyle.Regular));
			fpSpread1.ActiveSheet.Cells[0,0,2,0].Font = new Font("宋体", 9.0F, (FontStyle.Bold | FontStyle.Regular));

			fpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			fpSpread1.SelectionBlockOptions = SelectionBlockOptions.None;
		
			// These arguments match the defaults set above, so the first border and price agree
			// with what the cells show.
			DoBorder(0,Color.SandyBrown,true,Color.White);

			int prefwidth = 0;
		    int prefheight = 0;
		    // Because both scroll bars are Never, the control is sized to its content. The width
		    // sums every column except the last, plus the row header column; the height sums every
		    // row plus the column header row.
		    for (int i = 0; i < fpSpread1.Sheets[0].ColumnCount - 1; ++i)
			{
		       prefwidth += (int)fpSpread1.Sheets[0].Columns[i].Width;
			}
		    prefwidth += (int) fpSpread1.Sheets[0].RowHeader.Columns[0].Width;
		    for (int i = 0; i < fpSpread1.Sheets[0].RowCount; ++i) 
			{
		       prefheight += (int) fpSpread1.Sheets[0].Rows[i].Height;
			}
		    prefheight += (int) fpSpread1.Sheets[0].ColumnHeader.Rows[0].Height;

			fpSpread1.Height = prefheight;
		    fpSpread1.Width = prefwidth;

		}
	}
}
