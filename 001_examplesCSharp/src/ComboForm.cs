/*
 * A Windows Forms demo window shows a FarPoint Spread grid beside a list box, with a menu that
 * drives the demo. Each item under the first top-level menu builds a new ComboBoxCellType, sets a
 * few of its properties, and assigns it to columns or to the first cell of the active sheet. The
 * second top-level item resets the whole spread. The handlers share no state except fpSpread1.
 * Each combo cell type and each drop-down ListBox is a local created per click, so repeated clicks
 * never build on an earlier configuration; they only overwrite the cell type already in place.
 */
namespace examplesCSharp
{
 using System;
 using System.Drawing;
 using System.ComponentModel;
 using System.Windows.Forms;
 using FarPoint.Win.Spread;
 using FarPoint.Win.Spread.CellType;

 public class ComboForm : System.Windows.Forms.Form
 {
  private System.Windows.Forms.ListBox listBox1;
  private FarPoint.Win.Spread.FpSpread fpSpread1;
  private FarPoint.Win.Spread.SheetView sheetView1;
  private System.Windows.Forms.MainMenu mainMenu1;
  private System.Windows.Forms.MenuItem menuItem1;
  private System.Windows.Forms.MenuItem menuItem2;
  private System.Windows.Forms.MenuItem menuItem3;
  private System.Windows.Forms.MenuItem menuItem4;
  private System.Windows.Forms.MenuItem menuItem5;
  private System.Windows.Forms.MenuItem menuItem6;
  private System.Windows.Forms.MenuItem menuItem7;
  private System.Windows.Forms.MenuItem menuItem8;
  private System.Windows.Forms.MenuItem menuItem9;
  private System.Windows.Forms.MenuItem menuItem10;
  private System.Windows.Forms.MenuItem menuItem11;
  private System.Windows.Forms.MenuItem menuItem12;
  private System.Windows.Forms.MenuItem menuItem13;
  private System.Windows.Forms.MenuItem menuItem14;
  private System.ComponentModel.Container components;

  public ComboForm ()
  {
   InitializeComponent ();
  }

  /// <summary>
  /// Releases the component container only on the explicit-dispose path (disposing is true).
  /// Control is then always passed to the base form so its child controls and window handle are
  /// released as well.
  /// </summary>
  protected override void Dispose (bool disposing)
  {
   if (disposing)
    {
     if (components != null)
      {
       components.Dispose ();
      }
    }
   base.Dispose (disposing);
  }

  /// <summary>
  /// Creates every control first, then sets properties between BeginInit/SuspendLayout and
  /// EndInit/ResumeLayout. The spread and sheet therefore apply their settings as one batch, and
  /// the form does not re-lay itself out after each property.
  /// </summary>
  private void InitializeComponent ()
  {
   this.listBox1 = new System.Windows.Forms.ListBox ();
   this.fpSpread1 = new FarPoint.Win.Spread.FpSpread ();
   this.mainMenu1 = new MainMenu();
   this.menuItem1 = new MenuItem();
   this.menuItem2 = new MenuItem();
   this.menuItem3 = new MenuItem();
   this.menuItem4 = new MenuItem();
   this.menuItem13 = new MenuItem();
   this.menuItem5 = new MenuItem();
   this.menuItem6 = new MenuItem();
   this.menuItem12 = new MenuItem();
   this.menuItem7 = new MenuItem();
   this.menuItem8 = new MenuItem();
   this.menuItem9 = new MenuItem();
   this.menuItem10 = new MenuItem();
   this.menuItem14 = new MenuItem();
   this.menuItem11 = new MenuItem();
   this.sheetView1 = new FarPoint.Win.Spread.SheetView();
   ((System.ComponentModel.ISupportInitialize)(this.fpSpread1)).BeginInit();
   ((System.ComponentModel.ISupportInitialize)(this.sheetView1)).BeginInit();
   this.SuspendLayout();
   this.listBox1.Location = new System.Drawing.Point (408, 24);
   this.listBox1.Name = "listBox1";
   this.listBox1.Size = new System.Drawing.Size (144, 82);
   this.listBox1.TabIndex = 0;
   this.fpSpread1.Location = new System.Drawing.Point (32, 24);
   this.fpSpread1.Name = "fpSpread1";
   this.fpSpread1.RetainSelectionBlock = true;
   // The sheet is added to the spread before its own properties are set. This works because the
   // spread holds the same SheetView reference, so the later settings still reach the added sheet.
   this.fpSpread1.Sheets.Add(this.sheetView1);
   this.fpSpread1.Size = new System.Drawing.Size (336, 192);
   this.fpSpread1.TabIndex = 1;
   this.fpSpread1.TabStripRatio = 0.5;
   this.sheetView1.LockBackColor = System.Drawing.SystemColors.Window;
   this.sheetView1.LockForeColor = System.Drawing.SystemColors.WindowText;
   this.sheetView1.SheetName = "Sheet1";
   // The menu has two top-level entries: menuItem1 holds the twelve cell-type demos, and
   // menuItem11 holds the reset action.
   this.mainMenu1.MenuItems.AddRange(new MenuItem []  { 
    this.menuItem1,
    this.menuItem11});
   // Each Index value matches the item's position in the AddRange array, 0 through 11. For
   // example, menuItem13 sits at 3, between BackgroundImage and Editable, even though it was
   // created later by number.
   this.menuItem1.Index = 0;
   this.menuItem1.MenuItems.AddRange(new MenuItem []  {
    this.menuItem2,
    this.menuItem3,
    this.menuItem4,
    this.menuItem13,
    this.menuItem5,
    this.menuItem6,
    this.menuItem12,
    this.menuItem7,
    this.menuItem8,
    this.menuItem9,
    this.menuItem10,
    this.menuItem14});
   this.menuItem1.Text = "ComboBoxCellType";
   this.menuItem2.Index = 0;
   this.menuItem2.Text = "AcceptsArrows";
   this.menuItem2.Click += new System.EventHandler (menuItem2_Click);   
   this.menuItem3.Index = 1;
   this.menuItem3.Text = "AutoSearch";
   this.menuItem3.Click += new System.EventHandler (menuItem3_Click);
   this.menuItem4.Index = 2;
   this.menuItem4.Text = "BackgroundImage";
   this.menuItem4.Click += new System.EventHandler (menuItem4_Click);
   this.menuItem13.Index = 3;
   this.menuItem13.Text = "Clear";
   this.menuItem13.Click += new System.EventHandler (menuItem13_Click);   
   this.menuItem5.Index = 4;
   this.menuItem5.Text = "Editable";
   this.menuItem5.Click += new System.EventHandler (menuItem5_Click);
   this.menuItem6.Index = 5;
   this.menuItem6.Text = "Items";
   this.menuItem6.Click += new System.EventHandler (menuItem6_Click);
   this.menuItem12.Index = 6;
   this.menuItem12.Text = "ListAlignment";
   this.menuItem12.Click += new System.EventHandler (menuItem12_Click);
   this.menuItem7.Index = 7;
   this.menuItem7.Text = "ListControl";
   this.menuItem7.Click += new System.EventHandler (menuItem7_Click);   
   this.menuItem8.Index = 8;
   this.menuItem8.Text = "ListOffset";
   this.menuItem8.Click += new System.EventHandler (menuItem8_Click);
   this.menuItem9.Index = 9;
   this.menuItem9.Text = "ListWidth";
   this.menuItem9.Click += new System.EventHandler (menuItem9_Click);
   this.menuItem10.Index = 10;
   this.menuItem10.Text = "MaxDrop";
   this.menuItem10.Click += new System.EventHandler (menuItem10_Click);
   this.menuItem14.Index = 11;
   this.menuItem14.Text = "RemoveItem";
   this.menuItem14.Click += new System.EventHandler (menuItem14_Click);
   // Index 1 places this entry second in the top-level menu, after menuItem1 at 0.
   this.menuItem11.Index = 1;
   this.menuItem11.Text = "恢复";
   this.menuItem11.Click += new System.EventHandler (menuItem11_Click);
   this.AutoScaleBaseSize = new System.Drawing.Size (5, 13);
   this.ClientSize = new System.Drawing.Size (608, 281);
   // The spread spans x = 32 to 368 (32 + 336), leaving a 40-pixel gap before the list box at x =
   // 408.
   this.Controls.AddRange(new System.Windows.Forms.Control[] {
                                                              this.fpSpread1,
                                                              this.listBox1});
   this.Menu = this.mainMenu1;
   this.Name = "Form1";
   this.Text = "C# - ComboBoxCellType";
   ((System.ComponentModel.ISupportInitialize)(this.fpSpread1)).EndInit();
   ((System.ComponentModel.ISupportInitialize)(this.sheetView1)).EndInit();
   this.ResumeLayout (false);

  }
    
  /// <summary>
  /// Despite the menu label, this handler sets more than arrow handling: it also applies a
  /// background image and makes the cell non-editable. Image.FromFile resolves the path against the
  /// current working directory. If the file is missing, it throws, and the column keeps its
  /// previous cell type because the assignment below is never reached.
  /// </summary>
  private void menuItem2_Click(object sender, System.EventArgs e)
  {
   FarPoint.Win.Spread.CellType.ComboBoxCellType comboCell1 = new ComboBoxCellType();
   comboCell1.Items = new string[] { "One", "Two", "Three", "Four", "Five" };
   comboCell1.AcceptsArrowKeys = FarPoint.Win.SuperEdit.AcceptsArrowKeys.AllArrows;
   comboCell1.BackgroundImage = new FarPoint.Win.Picture(Image.FromFile("..\\..\\bin\\skybg.gif"));
   comboCell1.Editable = false;
   // Assigns one shared cell type instance to the column range starting at column 0. Any cell type
   // set there earlier is replaced, not merged.
   fpSpread1.ActiveSheet.Columns[0, 2].CellType = comboCell1;
  }

  /// <summary>
  /// Turns on single-character auto search and adds the same background image. Editable keeps its
  /// default because this handler never sets it.
  /// </summary>
  private void menuItem3_Click(object sender, System.EventArgs e)
  {
   FarPoint.Win.Spread.CellType.ComboBoxCellType comboCell1 = new ComboBoxCellType();
   comboCell1.Items = new string[] { "One", "Two", "Three", "Four", "Five" };

   comboCell1.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter;
   comboCell1.BackgroundImage = new FarPoint.Win.Picture(Image.FromFile("..\\..\\bin\\skybg.gif"));
   
   fpSpread1.ActiveSheet.Columns[0, 2].CellType = comboCell1;
  }
  /// <summary>
  /// Builds exactly the same configuration as the AutoSearch handler, including the image file
  /// dependency.
  /// </summary>
  private void menuItem4_Click(object sender, System.EventArgs e)
  {
   FarPoint.Win.Spread.CellType.ComboBoxCellType comboCell1 = new ComboBoxCellType();
   comboCell1.Items = new string[] { "One", "Two", "Three", "Four", "Five" };

   comboCell1.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter;
   comboCell1.BackgroundImage = new FarPoint.Win.Picture(Image.FromFile("..\\..\\bin\\skybg.gif"));
   
   fpSpread1.ActiveSheet.Columns[0, 2].CellType = comboCell1;
  }
  /// <summary>
  /// Keeps single-character auto search and makes the cell non-editable, without loading any image.
  /// Because of that, this handler cannot fail on a missing file.
  /// </summary>
  private void menuItem5_Click(object sender, System.EventArgs e)
  {
   FarPoint.Win.Spread.CellType.ComboBoxCellType comboCell1 = new ComboBoxCellType();
   comboCell1.Items = new string[] { "One", "Two", "Three", "Four", "Five" };

   comboCell1.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter;
   comboCell1.Editable = false;

   fpSpread1.ActiveSheet.Columns[0, 2].CellType = comboCell1;
  }
  /// <summary>
  /// Produces the same settings as the Editable handler, so the "Items" entry differs from it only
  /// in its menu label.
  /// </summary>
  private void menuItem6_Click(object sender, System.EventArgs e)
  {
   FarPoint.Win.Spread.CellType.ComboBoxCellType comboCell1 = new ComboBoxCellType();
   comboCell1.Items = new string[] { "One", "Two", "Three", "Four", "Five" };
   comboCell1.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter;
   comboCell1.Editable = false;
   fpSpread1.ActiveSheet.Columns[0, 2].CellType = comboCell1;
  }
  /// <summary>
  /// A freshly created ListBox with three entries becomes the drop-down list. Items is set to three
  /// empty strings, matching the ListBox's entry count. The single-index Columns[0] limits the
  /// result to the first column only.
  /// </summary>
  private void menuItem7_Click(object sender, System.EventArgs e)
  { 
   FarPoint.Win.Spread.CellType.ComboBoxCellType comboCell1 = new ComboBoxCellType();
   System.Windows.Forms.ListBox ListBox1 = new System.Windows.Forms.ListBox();
   ListBox1.Items.AddRange(new object[] {"One", "Two", "Three"});
   comboCell1.ListControl = ListBox1;
   comboCell1.Items = new string[] { "", "", "" };
   fpSpread1.ActiveSheet.Columns[0].CellType = comboCell1;
  }
  /// <summary>
  /// Same ListControl setup as the previous handler, plus a ListOffset of 8 for the drop-down.
  /// </summary>
  private void menuItem8_Click(object sender, System.EventArgs e)
  { 
   FarPoint.Win.Spread.CellType.ComboBoxCellType comboCell1 = new ComboBoxCellType();
   System.Windows.Forms.ListBox ListBox1 = new System.Windows.Forms.ListBox();
   ListBox1.Items.AddRange(new object[] {"One", "Two", "Three"});
   comboCell1.ListControl = ListBox1;
   comboCell1.Items = new string[] { "", "", "" };
   comboCell1.ListOffset = 8;
   fpSpread1.ActiveSheet.Columns[0].CellType = comboCell1;
  }
  /// <summary>
  /// Extends the ListOffset setup with a fixed drop-down width of 90 and MaxDrop 2. With three list
  /// entries, at most two are shown at once.
  /// </summary>
  private void menuItem9_Click(object sender, System.EventArgs e)
  { 
   FarPoint.Win.Spread.CellType.ComboBoxCellType comboCell1 = new ComboBoxCellType();
   System.Windows.Forms.ListBox ListBox1 = new System.Windows.Forms.ListBox();
   ListBox1.Items.AddRange(new object[] {"One", "Two", "Three"});
   comboCell1.ListControl = ListBox1;
   comboCell1.Items = new string[] { "", "", "" };
   comboCell1.ListOffset = 8;
   comboCell1.ListWidth = 90;
   comboCell1.MaxDrop = 2;
   fpSpread1.ActiveSheet.Columns[0].CellType = comboCell1;
  }
  /// <summary>
  /// Uses the same list settings as the ListWidth handler but leaves Items unset, relying only on
  /// the ListControl's three entries.
  /// </summary>
  private void menuItem10_Click(object sender, System.EventArgs e)
  { 
   FarPoint.Win.Spread.CellType.ComboBoxCellType comboCell1 = new ComboBoxCellType();
   System.Windows.Forms.ListBox ListBox1 = new System.Windows.Forms.ListBox();
   ListBox1.Items.AddRange(new object[] {"One", "Two", "Three"});
   comboCell1.ListControl = ListBox1;
   comboCell1.ListOffset = 8;
   comboCell1.ListWidth = 90;
   comboCell1.MaxDrop = 2;
   fpSpread1.ActiveSheet.Columns[0].CellType = comboCell1;
  }
  /// <summary>
  /// Returns the spread to its default state, discarding every cell type the other handlers
  /// assigned.
  /// </summary>
  private void menuItem11_Click(object sender, System.EventArgs e)
  {
   fpSpread1.Reset ();
  }
  /// <summary>
  /// Right list alignment is set before ListControl is attached; the rest matches the ListOffset
  /// handler with an offset of 8.
  /// </summary>
  private void menuItem12_Click(object sender, System.EventArgs e)
  { 
   FarPoint.Win.Spread.CellType.ComboBoxCellType comboCell1 = new ComboBoxCellType();
   System.Windows.Forms.ListBox ListBox1 = new System.Windows.Forms.ListBox();
   ListBox1.Items.AddRange(new object[] {"One", "Two", "Three"});
   comboCell1.ListAlignment = FarPoint.Win.ListAlignment.Right;
   comboCell1.ListControl = ListBox1;
   comboCell1.Items = new string[] { "", "", "" };
   comboCell1.ListOffset = 8;
   fpSpread1.ActiveSheet.Columns[0].CellType = comboCell1;
  }

  /// <summary>
  /// Only cell [0,0] receives this cell type. The Yes/No prompt comes after the assignment, so
  /// Clear acts on the same instance the cell already holds. Answering No leaves the five items in
  /// place.
  /// </summary>
  private void menuItem13_Click(object sender, System.EventArgs e)
  {
   FarPoint.Win.Spread.CellType.ComboBoxCellType comboCell1 = new ComboBoxCellType();
   comboCell1.Items = new string[] { "One", "Two", "Three", "Four", "Five" };
   comboCell1.Editable = false;
   fpSpread1.ActiveSheet.Cells[0,0].CellType = comboCell1;
   DialogResult result = System.Windows.Forms.MessageBox.Show("是否清除项目?", "清除", MessageBoxButtons.YesNo);
   if(result == DialogResult.Yes)
   {
    comboCell1.Clear();
   }
  }

  /// <summary>
  /// Follows the same pattern as the Clear handler, with the cell assigned first and the prompt
  /// after. RemoveItem(2) uses a zero-based index, so on Yes it drops "Three" and leaves One, Two,
  /// Four and Five.
  /// </summary>
  private void menuItem14_Click(object sender, System.EventArgs e)
  {
   FarPoint.Win.Spread.CellType.ComboBoxCellType comboCell1 = new ComboBoxCellType();
   comboCell1.Items = new string[] { "One", "Two", "Three", "Four", "Five" };
   comboCell1.Editable = false;
   fpSpread1.ActiveSheet.Cells[0,0].CellType = comboCell1;
   DialogResult result = System.Windows.Forms.MessageBox.Show("是否移除项目?", "移除", MessageBoxButtons.YesNo);
   if(result == DialogResult.Yes)
   {
    comboCell1.RemoveItem(2);
   }
  }
 }
}
