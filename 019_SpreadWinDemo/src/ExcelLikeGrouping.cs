/*
 * A Windows Forms page that opens a spreadsheet stored in the assembly's resources into a Spread
 * control and gives it outline groups like those in Excel. On load, GetData opens the workbook
 * first. AddOutlines then adds the groups to the sheet that now holds the data. The two buttons
 * walk every row-group level and the first column-group level, expanding or collapsing each group
 * they find.
 */
namespace SpreadWinDemo
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.IO;
    using System.Reflection;
    using System.Windows.Forms;
    using FarPoint.Win.Spread;

    public class ExcelLikeGrouping : Form
    {
        private Button button1;
        private Button button2;
        private IContainer components;
        private FpSpread FpSpread1;
        private SheetView FpSpread1_Sheet1;
        private Label Label1;
        private Label Label2;
        private Panel Panel1;

        public ExcelLikeGrouping()
        {
            this.InitializeComponent();
        }

        /// <summary>
        /// Passing true adds the groups and passing false removes exactly the same set, with the
        /// same start, count and row-or-column flag. Any change to one branch must be made in the
        /// other too.
        /// </summary>
        public void AddOutlines(bool group)
        {
            if (group)
            {
                // False makes this a column group, covering columns 0 to 3. Every call below
                // builds a row group.
                this.FpSpread1.ActiveSheet.AddRangeGroup(0, 4, false);
                // Groups are added outer first. For example, rows 0 to 7 enclose rows 0 to 4,
                // giving a second outline level. Rows 9, 15 and 24 follow the same
                // outer-then-inner pattern, while rows 39 to 41 form a single-level group.
                this.FpSpread1.ActiveSheet.AddRangeGroup(0, 8, true);
                this.FpSpread1.ActiveSheet.AddRangeGroup(0, 5, true);
                this.FpSpread1.ActiveSheet.AddRangeGroup(9, 5, true);
                this.FpSpread1.ActiveSheet.AddRangeGroup(9, 3, true);
                this.FpSpread1.ActiveSheet.AddRangeGroup(15, 8, true);
                this.FpSpread1.ActiveSheet.AddRangeGroup(15, 6, true);
                this.FpSpread1.ActiveSheet.AddRangeGroup(24, 14, true);
                this.FpSpread1.ActiveSheet.AddRangeGroup(24, 12, true);
                this.FpSpread1.ActiveSheet.AddRangeGroup(39, 3, true);
            }
            else
            {
                this.FpSpread1.ActiveSheet.RemoveRangeGroup(0, 4, false);
                this.FpSpread1.ActiveSheet.RemoveRangeGroup(0, 8, true);
                this.FpSpread1.ActiveSheet.RemoveRangeGroup(0, 5, true);
                this.FpSpread1.ActiveSheet.RemoveRangeGroup(9, 5, true);
                this.FpSpread1.ActiveSheet.RemoveRangeGroup(9, 3, true);
                this.FpSpread1.ActiveSheet.RemoveRangeGroup(15, 8, true);
                this.FpSpread1.ActiveSheet.RemoveRangeGroup(15, 6, true);
                this.FpSpread1.ActiveSheet.RemoveRangeGroup(24, 14, true);
                this.FpSpread1.ActiveSheet.RemoveRangeGroup(24, 12, true);
                this.FpSpread1.ActiveSheet.RemoveRangeGroup(39, 3, true);
            }
        }

        /// <summary>
        /// Expands every group by looping from level 1 up to the number of row-group levels the
        /// sheet reports and expanding each group at that level.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            for (int i = this.FpSpread1.ActiveSheet.GetRangeGroupLevels(true), index = 1; index <= i; index++)
            {
                FarPoint.Win.Spread.RangeGroupInfo[] rangeGroupInfo = this.FpSpread1.ActiveSheet.GetRangeGroupInfo(index, true);
                foreach (FarPoint.Win.Spread.RangeGroupInfo info in rangeGroupInfo)
                {
                    this.FpSpread1.ActiveSheet.ExpandRangeGroup(info, true, true);
                }
            }
            // Column groups are read only at level 1, which holds the single column group
            // AddOutlines creates.
            FarPoint.Win.Spread.RangeGroupInfo[] infoArray2 = this.FpSpread1.ActiveSheet.GetRangeGroupInfo(1, false);
            foreach (FarPoint.Win.Spread.RangeGroupInfo info2 in infoArray2)
            {
                this.FpSpread1.ActiveSheet.ExpandRangeGroup(info2, false, true);
            }
        }

        /// <summary>
        /// Mirrors button1_Click, but passes false to collapse each group instead of expanding it.
        /// </summary>
        private void button2_Click(object sender, EventArgs e)
        {
            for (int i = this.FpSpread1.ActiveSheet.GetRangeGroupLevels(true), index = 1; index <= i; index++)
            {
                FarPoint.Win.Spread.RangeGroupInfo[] rangeGroupInfo = this.FpSpread1.ActiveSheet.GetRangeGroupInfo(index, true);
                foreach (FarPoint.Win.Spread.RangeGroupInfo info in rangeGroupInfo)
                {
                    this.FpSpread1.ActiveSheet.ExpandRangeGroup(info, true, false);
                }
            }
            FarPoint.Win.Spread.RangeGroupInfo[] infoArray2 = this.FpSpread1.ActiveSheet.GetRangeGroupInfo(1, false);
            foreach (FarPoint.Win.Spread.RangeGroupInfo info2 in infoArray2)
            {
                this.FpSpread1.ActiveSheet.ExpandRangeGroup(info2, false, false);
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// If the named resource is missing, the stream is null and nothing is opened, so the grid
        /// keeps its empty sheet.
        /// </summary>
        public void GetData()
        {
            Stream manifestResourceStream = Assembly.GetExecutingAssembly().GetManifestResourceStream("SpreadWinDemo.agedReceivable.xml");
            if (manifestResourceStream != null)
            {
                this.FpSpread1.Open(manifestResourceStream);
            }
        }

        /// <summary>
        /// Designer layout. The BeginInit and EndInit calls bracket the grid and sheet settings so
        /// they are applied together.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(ExcelLikeGrouping));
            this.FpSpread1 = new FpSpread();
            this.FpSpread1_Sheet1 = new SheetView();
            this.Panel1 = new Panel();
            this.Label2 = new Label();
            this.Label1 = new Label();
            this.button1 = new Button();
            this.button2 = new Button();
            ((ISupportInitialize)this.FpSpread1).BeginInit();
            ((ISupportInitialize)this.FpSpread1_Sheet1).BeginInit();
            this.Panel1.SuspendLayout();
            base.SuspendLayout();
            this.FpSpread1.About = "4.0.2000.2005";
            this.FpSpread1.AccessibleDescription = "";
            this.FpSpread1.Location = new Point(12, 130);
            this.FpSpread1.Margin = new Padding(4);
            this.FpSpread1.Name = "FpSpread1";
            this.FpSpread1.Sheets.AddRange(new SheetView[] { this.FpSpread1_Sheet1 });
            this.FpSpread1.Size = new Size(0x3f5, 0x1a2);
            this.FpSpread1.TabIndex = 7;
            this.FpSpread1_Sheet1.Reset();
            this.FpSpread1_Sheet1.SheetName = "Sheet1";
            this.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1;
            this.FpSpread1_Sheet1.PrintInfo.ZoomFactor = 1f;
            this.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1;
            this.Panel1.BackColor = Color.Lavender;
            this.Panel1.Controls.Add(this.Label2);
            this.Panel1.Controls.Add(this.Label1);
            this.Panel1.Dock = DockStyle.Top;
            this.Panel1.Location = new Point(0, 0);
            this.Panel1.Margin = new Padding(4);
            this.Panel1.Name = "Panel1";
            this.Panel1.Size = new Size(0x415, 0x7b);
            this.Panel1.TabIndex = 4;
            this.Label2.Dock = DockStyle.Top;
            this.Label2.Font = new Font("宋体", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
            this.Label2.Location = new Point(0, 0x1d);
            this.Label2.Margin = new Padding(4, 0, 4, 0);
            this.Label2.Name = "Label2";
            this.Label2.Padding = new Padding(0, 6, 0, 0);
            this.Label2.Size = new Size(0x415, 0x56);
            this.Label2.TabIndex = 3;
            this.Label2.Text = resources.GetString("Label2.Text");
            this.Label1.AutoSize = true;
            this.Label1.Dock = DockStyle.Top;
            this.Label1.Font = new Font("宋体", 14.25f, FontStyle.Underline);
            this.Label1.Location = new Point(0, 0);
            this.Label1.Margin = new Padding(4, 0, 4, 0);
            this.Label1.Name = "Label1";
            this.Label1.Size = new Size(0x14e, 0x1d);
            this.Label1.TabIndex = 1;
            this.Label1.Text = "大纲 (Excel-风格) 分组";
            this.button1.Location = new Point(0x2b, 0x23c);
            this.button1.Margin = new Padding(4);
            this.button1.Name = "button1";
            this.button1.Size = new Size(100, 0x1c);
            this.button1.TabIndex = 8;
            this.button1.Text = "展开全部";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new EventHandler(this.button1_Click);
            this.button2.Location = new Point(0x98, 0x23b);
            this.button2.Margin = new Padding(4);
            this.button2.Name = "button2";
            this.button2.Size = new Size(100, 0x1c);
            this.button2.TabIndex = 9;
            this.button2.Text = "收起所有";
            this.button2.UseVisualStyleBackColor = true;
            this.button2.Click += new EventHandler(this.button2_Click);
            base.AutoScaleDimensions = new SizeF(8f, 16f);
            base.AutoScaleMode = AutoScaleMode.Font;
            this.BackColor = Color.White;
            base.ClientSize = new Size(0x415, 0x391);
            base.Controls.Add(this.button2);
            base.Controls.Add(this.button1);
            base.Controls.Add(this.FpSpread1);
            base.Controls.Add(this.Panel1);
            base.Margin = new Padding(4);
            base.Name = "ExcelLikeGrouping";
            this.Text = "Excel 风格分组";
            base.Load += new EventHandler(this.ExcelLikeGrouping_Load);
            ((ISupportInitialize)this.FpSpread1).EndInit();
            ((ISupportInitialize)this.FpSpread1_Sheet1).EndInit();
            this.Panel1.ResumeLayout(false);
            this.Panel1.PerformLayout();
            base.ResumeLayout(false);
        }

        /// <summary>
        /// The data must be opened before the outlines are added, because the groups index rows of
        /// the loaded sheet.
        /// </summary>
        private void ExcelLikeGrouping_Load(object sender, EventArgs e)
        {
            this.GetData();
            this.AddOutlines(true);
        }
    }
}
