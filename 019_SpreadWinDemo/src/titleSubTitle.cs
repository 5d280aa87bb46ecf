/*
 * Builds a demo form that lets the user edit two title bands of a Spread control: the band for the
 * whole control and the band for the active sheet. `InitializeComponent` creates two matching
 * group boxes of editors and wires most of their events. The Load handler then adds a second
 * sheet, gives the titles their first text and colours, copies the title state into the editors
 * and wires the text boxes. After that, each handler writes one editor's value straight into
 * `FpSpread1.TitleInfo` or into `FpSpread1.ActiveSheet.TitleInfo`.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using FarPoint.Win.Spread;

namespace SpreadWinDemo
{
    /// <summary>
    /// Form whose left group box edits the control-wide title and whose right group box edits the
    /// title of whichever sheet is active when an event fires.
    /// </summary>
    public class titleSubTitle : System.Windows.Forms.Form
    {
        /// <summary>
        /// Stays null because `InitializeComponent` never assigns it, so the null check in
        /// `Dispose` skips it.
        /// </summary>
        private IContainer components = null;
        internal FarPoint.Win.Spread.FpSpread FpSpread1;
        internal FarPoint.Win.Spread.SheetView SheetView1;
        private System.Windows.Forms.Panel panel1;
        internal System.Windows.Forms.Label Label2;
        internal System.Windows.Forms.Label Label1;
        private GroupBox groupBox1;
        private Label label3;
        private CheckBox ckSpreadVisible;
        private Button btnForeColor;
        private Button btnBackColor;
        private Label label8;
        private Label label7;
        private Label label6;
        private Label label5;
        private NumericUpDown nrTitleHeight;
        private Label label4;
        private TextBox txtSpreadTitle;
        private ComboBox cboHorizontal;
        private ComboBox cboVertical;
        private GroupBox groupBox2;
        private ComboBox cbSheetTitleHorizontal;
        private ComboBox cbSheetTitleVertical;
        private Button btnSheetTitleForeColor;
        private Button btnSheetTitleBackColor;
        private Label label9;
        private Label label10;
        private Label label11;
        private Label label12;
        private NumericUpDown nrSheetTitleHeight;
        private Label label13;
        private TextBox txtSheetTitle;
        private Label label14;
        private CheckBox ckSheetTitle;
        /// <summary>
        /// One dialog shared by all four colour buttons; each handler sets its `Color` to the
        /// current title colour before showing it, so no earlier pick carries over.
        /// </summary>
        private ColorDialog colorDialog1;


        public titleSubTitle()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Runs after `InitializeComponent`, so the editor handlers are already attached when the
        /// editors are filled below.
        /// </summary>
        private void titleSubTitle_Load(System.Object sender, System.EventArgs e)
        {
            FpSpread1.TitleInfo.Visible = true;
            FpSpread1.TitleInfo.BackColor = Color.LightGreen;
            FpSpread1.TitleInfo.ForeColor = Color.Red;
            FpSpread1.TitleInfo.Text = "这是Spread的标题";
            // The designer adds only `SheetView1`; raising the count to 2 creates the second
            // sheet, so `Sheets[1]` below is valid.
            FpSpread1.Sheets.Count = 2;

            FpSpread1.Sheets[0].TitleInfo.Visible = true;
            FpSpread1.Sheets[0].TitleInfo.Text = "这是Spread Win version 5的新功能";
            FpSpread1.Sheets[0].TitleInfo.BackColor = Color.LightSkyBlue;
            FpSpread1.Sheets[0].TitleInfo.ForeColor = Color.Yellow;

            FpSpread1.Sheets[1].TitleInfo.Visible = true;
            FpSpread1.Sheets[1].TitleInfo.Text = "你能够在标题上做很多的设置";
            FpSpread1.Sheets[1].TitleInfo.BackColor = Color.LightPink;
            FpSpread1.Sheets[1].TitleInfo.ForeColor = Color.Blue;

            // Setting `Checked` and `Value` here fires the `CheckedChanged` and `ValueChanged`
            // handlers wired in `InitializeComponent`, which write the same values back into
            // `TitleInfo`. `NumericUpDown` defaults to the range 0–100, and assigning a value
            // outside its range throws `ArgumentOutOfRangeException`.
            ckSpreadVisible.Checked =  FpSpread1.TitleInfo.Visible;
            nrTitleHeight.Value = FpSpread1.TitleInfo.Height;
            txtSpreadTitle.Text = FpSpread1.TitleInfo.Text;
            // The right-hand group shows whichever sheet is active at load; nothing in this form
            // reloads those editors later.
            ckSheetTitle.Checked = FpSpread1.ActiveSheet.TitleInfo.Visible;
            nrSheetTitleHeight.Value = FpSpread1.ActiveSheet.TitleInfo.Height;
            txtSheetTitle.Text = FpSpread1.ActiveSheet.TitleInfo.Text;

            // The text boxes get no `TextChanged` handler, so a title changes only when Enter is
            // released or focus leaves the box, not on each keystroke.
            txtSheetTitle.KeyUp += new KeyEventHandler(txtSheetTitle_KeyUp);
            txtSpreadTitle.KeyUp += new KeyEventHandler(txtSpreadTitle_KeyUp);
            txtSpreadTitle.Leave += new EventHandler(txtSpreadTitle_Leave);
            txtSheetTitle.Leave += new EventHandler(txtSheetTitle_Leave);
        }

        /// <summary>
        /// Commits the typed text to the active sheet's title when focus leaves the box, so text
        /// typed without pressing Enter is still applied.
        /// </summary>
        private void txtSheetTitle_Leave(Object sender, EventArgs e)
        {
            if (!(txtSheetTitle.Text == null))
            {
                FpSpread1.ActiveSheet.TitleInfo.Text = txtSheetTitle.Text;
            }
        }

        private void txtSpreadTitle_Leave(Object sender, EventArgs e)
        {
            if (!(txtSpreadTitle.Text == null))
            {
                FpSpread1.TitleInfo.Text = txtSpreadTitle.Text;
            }
        }

        /// <summary>
        /// Only the Return key commits; other keys just edit the box. The non-short-circuit `&amp;`
        /// evaluates both operands, which changes nothing here.
        /// </summary>
        private void txtSpreadTitle_KeyUp(Object sender, KeyEventArgs e)
        {
            if (e.KeyCode == System.Windows.Forms.Keys.Return & !(txtSpreadTitle.Text == null))
            {
                FpSpread1.TitleInfo.Text = txtSpreadTitle.Text;
            }
        }

        private void txtSheetTitle_KeyUp(Object sender, KeyEventArgs e)
        {
            if (e.KeyCode == System.Windows.Forms.Keys.Return & !(txtSheetTitle.Text == null))
            {
                FpSpread1.ActiveSheet.TitleInfo.Text = txtSheetTitle.Text;
            }
        }

        /// <summary>
        /// Checking or unchecking the box shows or hides the control-wide title band at once.
        /// </summary>
        private void ckSpreadVisible_CheckedChanged(object sender, EventArgs e)
        {
            FpSpread1.TitleInfo.Visible = ckSpreadVisible.Checked;
        }

        private void ckSheetTitle_CheckedChanged(object sender, EventArgs e)
        {
            FpSpread1.ActiveSheet.TitleInfo.Visible = ckSheetTitle.Checked;
        }

        /// <summary>
        /// `Convert.ToInt16` turns the decimal into a short by rounding to the nearest integer, so
        /// a value of 25 gives a title height of 25.
        /// </summary>
        private void nrTitleHeight_ValueChanged(object sender, EventArgs e)
        {
            FpSpread1.TitleInfo.Height = Convert.ToInt16(nrTitleHeight.Value);
        }

        private void nrSheetTitleHeight_ValueChanged(object sender, EventArgs e)
        {
            FpSpread1.ActiveSheet.TitleInfo.Height = Convert.ToInt16(nrSheetTitleHeight.Value);
        }

        /// <summary>
        /// The `DialogResult` is not read; after the dialog closes, the `Equals` test alone decides
        /// whether to apply and repaint. If the dialog returns the seeded colour, as with Cancel,
        /// nothing is written. `Color.Equals` also compares names, so `Color.Red` and
        /// `FromArgb(255,0,0)` count as different.
        /// </summary>
        private void btnBackColor_Click(object sender, EventArgs e)
        {
            colorDialog1.Color = FpSpread1.TitleInfo.BackColor;
            colorDialog1.ShowDialog();

            if (!(colorDialog1.Color.Equals(FpSpread1.TitleInfo.BackColor)))
            {
                FpSpread1.TitleInfo.BackColor = colorDialog1.Color;
                FpSpread1.Refresh();
            }
        }

        /// <summary>
        /// Same pattern as the control title's back-colour button, but it reads and writes the
        /// title of the sheet active at click time.
        /// </summary>
        private void btnSheetTitleBackColor_Click(Object sender, EventArgs e)
        {
            colorDialog1.Color = FpSpread1.ActiveSheet.TitleInfo.BackColor;
            colorDialog1.ShowDialog();

            if (!(colorDialog1.Color.Equals(FpSpread1.ActiveSheet.TitleInfo.BackColor)))
            {
                FpSpread1.ActiveSheet.TitleInfo.BackColor = colorDialog1.Color;
                FpSpread1.Refresh();
            }
        }

        /// <summary>
        /// Same compare-then-apply pattern for the control title's text colour.
        /// </summary>
        private void btnForeColor_Click(object sender, EventArgs e)
        {
            colorDialog1.Color = FpSpread1.TitleInfo.ForeColor;
            colorDialog1.ShowDialog();

            if (!(colorDialog1.Color.Equals(FpSpread1.TitleInfo.ForeColor)))
            {
                FpSpread1.TitleInfo.ForeColor = colorDialog1.Color;
                FpSpread1.Refresh();
            }
        }

        /// <summary>
        /// Text-colour counterpart for the active sheet's title, with the same compare-then-apply
        /// step.
        /// </summary>
        private void btnSheetTitleForeColor_Click(object sender, EventArgs e)
        {
            colorDialog1.Color = FpSpread1.ActiveSheet.TitleInfo.ForeColor;
            colorDialog1.ShowDialog();

            if (!(colorDialog1.Color.Equals(FpSpread1.ActiveSheet.TitleInfo.ForeColor)))
            {
                FpSpread1.ActiveSheet.TitleInfo.ForeColor = colorDialog1.Color;
                FpSpread1.Refresh();
            }
        }

        /// <summary>
        /// Maps the selected item text to an enum value. The case strings must match the items
        /// added in `InitializeComponent` exactly, and an unmatched text leaves the alignment
        /// unchanged.
        /// </summary>
        private void cboVertical_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (cboVertical.SelectedItem.ToString())
            {
                case "Top":
                    FpSpread1.TitleInfo.VerticalAlign = CellVerticalAlignment.Top;
                    break;
                case "Center":
                    FpSpread1.TitleInfo.VerticalAlign = CellVerticalAlignment.Center;
                    break;
                case "Bottom":
                    FpSpread1.TitleInfo.VerticalAlign = CellVerticalAlignment.Bottom;
                    break;
                case "General":
                    FpSpread1.TitleInfo.VerticalAlign = CellVerticalAlignment.General;
                    break;
                case "Justify":
                    FpSpread1.TitleInfo.VerticalAlign = CellVerticalAlignment.Justify;
                    break;
                case "Distributed":
                    FpSpread1.TitleInfo.VerticalAlign = CellVerticalAlignment.Distributed;
                    break;
            }
        }

        /// <summary>
        /// Same mapping as the control title's vertical list, applied to the active sheet's title.
        /// </summary>
        private void cbSheetTitleVertical_SelectedIndexChanged(Object sender, EventArgs e)
        {
            switch (cbSheetTitleVertical.SelectedItem.ToString())
            {
                case "Top":
                    FpSpread1.ActiveSheet.TitleInfo.VerticalAlign = CellVerticalAlignment.Top;
                    break;
                case "Center":
                    FpSpread1.ActiveSheet.TitleInfo.VerticalAlign = CellVerticalAlignment.Center;
                    break;
                case "Bottom":
                    FpSpread1.ActiveSheet.TitleInfo.VerticalAlign = CellVerticalAlignment.Bottom;
                    break;
                case "General":
                    FpSpread1.ActiveSheet.TitleInfo.VerticalAlign = CellVerticalAlignment.General;
                    break;
                case "Justify":
                    FpSpread1.ActiveSheet.TitleInfo.VerticalAlign = CellVerticalAlignment.Justify;
                    break;
                case "Distributed":
                    FpSpread1.ActiveSheet.TitleInfo.VerticalAlign = CellVerticalAlignment.Distributed;
                    break;
            }
        }

        /// <summary>
        /// Horizontal counterpart: "Left" sets `CellHorizontalAlignment.Left`, and so on for each
        /// of the six items listed for this box.
        /// </summary>
        private void cboHorizontal_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (cboHorizontal.SelectedItem.ToString())
            {
                case "Left":
                    FpSpread1.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Left;
                    break;
                case "Center":
                    FpSpread1.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Center;
                    break;
                case "Right":
                    FpSpread1.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Right;
                    break;
                case "General":
                    FpSpread1.TitleInfo.HorizontalAlign = CellHorizontalAlignment.General;
                    break;
                case "Justify":
                    FpSpread1.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Justify;
                    break;
                case "Distributed":
                    FpSpread1.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Distributed;
                    break;
            }
        }

        /// <summary>
        /// Applies the horizontal mapping to the title of whichever sheet is active when the
        /// selection changes.
        /// </summary>
        private void cbSheetTitleHorizontal_SelectedIndexChanged(Object sender, EventArgs e)
        {
            switch (cbSheetTitleHorizontal.SelectedItem.ToString())
            {
                case "Left":
                    FpSpread1.ActiveSheet.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Left;
                    break;
                case "Center":
                    FpSpread1.ActiveSheet.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Center;
                    break;
                case "Right":
                    FpSpread1.ActiveSheet.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Right;
                    break;
                case "General":
                    FpSpread1.ActiveSheet.TitleInfo.HorizontalAlign = CellHorizontalAlignment.General;
                    break;
                case "Justify":
                    FpSpread1.ActiveSheet.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Justify;
                    break;
                case "Distributed":
                    FpSpread1.ActiveSheet.TitleInfo.HorizontalAlign = CellHorizontalAlignment.Distributed;
                    break;
            }
        }

        /// <summary>
        /// Standard form disposal; child controls added to `Controls` are released by
        /// `base.Dispose`.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates every control, brackets setup with `BeginInit`/`SuspendLayout` and the matching
        /// `EndInit`/`ResumeLayout`, places both group boxes, and wires the checkbox, number,
        /// combo, button and Load events. The text boxes are left for the Load handler to wire. The
        /// combo items set here are the exact strings the alignment switches match.
        /// </summary>
        private void InitializeComponent()
        {
            FpSpread1 = new FarPoint.Win.Spread.FpSpread();
            SheetView1 = new FarPoint.Win.Spread.SheetView();
            panel1 = new Panel();
            Label1 = new Label();
            Label2 = new Label();
            groupBox1 = new GroupBox();
            cboHorizontal = new ComboBox();
            cboVertical = new ComboBox();
            btnForeColor = new Button();
            btnBackColor = new Button();
            label8 = new Label();
            label7 = new Label();
            label6 = new Label();
            label5 = new Label();
            nrTitleHeight = new NumericUpDown();
            label4 = new Label();
            txtSpreadTitle = new TextBox();
            label3 = new Label();
            ckSpreadVisible = new CheckBox();
            groupBox2 = new GroupBox();
            cbSheetTitleHorizontal = new ComboBox();
            cbSheetTitleVertical = new ComboBox();
            btnSheetTitleForeColor = new Button();
            btnSheetTitleBackColor = new Button();
            label9 = new Label();
            label10 = new Label();
            label11 = new Label();
            label12 = new Label();
            nrSheetTitleHeight = new NumericUpDown();
            label13 = new Label();
            txtSheetTitle = new TextBox();
            label14 = new Label();
            ckSheetTitle = new CheckBox();
            colorDialog1 = new ColorDialog();
            ((System.ComponentModel.ISupportInitialize)FpSpread1).BeginInit();
            ((System.ComponentModel.ISupportInitialize)SheetView1).BeginInit();
            panel1.SuspendLayout();
            groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)nrTitleHeight).BeginInit();
            groupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)nrSheetTitleHeight).BeginInit();
            SuspendLayout();
            // 
            // FpSpread1
            // 
            this.FpSpread1.AccessibleDescription = "";
            this.FpSpread1.Location = new System.Drawing.Point(11, 142);
            this.FpSpread1.Margin = new Padding(2);
            this.FpSpread1.Name = "FpSpread1";
            this.FpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
            this.SheetView1});
            this.FpSpread1.Size = new System.Drawing.Size(776, 158);
            this.FpSpread1.TabIndex = 27;
            // 
            // SheetView1
            // 
            this.SheetView1.Reset();
            this.SheetView1.SheetName = "Sheet1";
            // 
            // panel1
            // 
            panel1.BackColor = System.Drawing.Color.Lavender;
            panel1.Controls.Add(Label1);
            panel1.Controls.Add(Label2);
            panel1.Dock = System.Windows.Forms.DockStyle.Top;
            panel1.Location = new System.Drawing.Point(0, 0);
            panel1.Margin = new Padding(2);
            panel1.Name = "panel1";
            panel1.Size = new System.Drawing.Size(867, 128);
            panel1.TabIndex = 28;
            // 
            // Label1
            // 
            this.Label1.Font = new System.Drawing.Font("宋体", 13.8f, ((System.Drawing.FontStyle)(System.Drawing.FontStyle.Underline)), System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label1.Location = new System.Drawing.Point(42, 7);
            this.Label1.Margin = new Padding(2, 0, 2, 0);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(216, 23);
            this.Label1.TabIndex = 25;
            this.Label1.Text = "标题和子标题";
            // 
            // Label2
            // 
            this.Label2.Font = new System.Drawing.Font("宋体", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label2.Location = new System.Drawing.Point(44, 46);
            this.Label2.Margin = new Padding(2, 0, 2, 0);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(568, 71);
            this.Label2.TabIndex = 24;
            this.Label2.Text = "你可以在 SpreadSheet 的顶部添加一个特殊格式化的区域，这可以包含标题或者子标题。";
            // 
            // groupBox1
            // 
            groupBox1.Controls.Add(cboHorizontal);
            groupBox1.Controls.Add(cboVertical);
            groupBox1.Controls.Add(btnForeColor);
            groupBox1.Controls.Add(btnBackColor);
            groupBox1.Controls.Add(label8);
            groupBox1.Controls.Add(label7);
            groupBox1.Controls.Add(label6);
            groupBox1.Controls.Add(label5);
            groupBox1.Controls.Add(nrTitleHeight);
            groupBox1.Controls.Add(label4);
            groupBox1.Controls.Add(txtSpreadTitle);
            groupBox1.Controls.Add(label3);
            groupBox1.Controls.Add(ckSpreadVisible);
            groupBox1.Location = new System.Drawing.Point(11, 315);
            groupBox1.Name = "groupBox1";
            groupBox1.Size = new System.Drawing.Size(373, 216);
            groupBox1.TabIndex = 29;
            groupBox1.TabStop = false;
            groupBox1.Text = "设置 Spread 标题";
            // 
            // cboHorizontal
            // 
            cboHorizontal.FormattingEnabled = true;
            cboHorizontal.Items.AddRange(new object[] {
            "Left",
            "Center",
            "Right",
            "General",
            "Justify",
            "Distributed"});
            cboHorizontal.Location = new System.Drawing.Point(126, 151);
            cboHorizontal.Name = "cboHorizontal";
            cboHorizontal.Size = new System.Drawing.Size(121, 21);
            cboHorizontal.TabIndex = 12;
            cboHorizontal.SelectedIndexChanged += new EventHandler(cboHorizontal_SelectedIndexChanged);
            // 
            // cboVertical
            // 
            cboVertical.FormattingEnabled = true;
            cboVertical.Items.AddRange(new object[] {
            "Top",
            "Center",
            "Bottom",
            "General",
            "Justify",
            "Distributed"});
            cboVertical.Location = new System.Drawing.Point(126, 124);
            cboVertical.Name = "cboVertical";
            cboVertical.Size = new System.Drawing.Size(121, 21);
            cboVertical.TabIndex = 11;
            cboVertical.SelectedIndexChanged += new EventHandler(cboVertical_SelectedIndexChanged);
            // 
            // btnForeColor
            // 
            btnForeColor.Location = new System.Drawing.Point(74, 91);
            btnForeColor.Name = "btnForeColor";
            btnForeColor.Size = new System.Drawing.Size(28, 23);
            btnForeColor.TabIndex = 10;
            btnForeColor.Text = "...";
            btnForeColor.UseVisualStyleBackColor = true;
            btnForeColor.Click += new EventHandler(btnForeColor_Click);
            // 
            // btnBackColor
            // 
            btnBackColor.Location = new System.Drawing.Point(74, 64);
            btnBackColor.Name = "btnBackColor";
            btnBackColor.Size = new System.Drawing.Size(28, 23);
            btnBackColor.TabIndex = 9;
            btnBackColor.Text = "...";
            btnBackColor.UseVisualStyleBackColor = true;
            btnBackColor.Click += new EventHandler(btnBackColor_Click);
            // 
            // label8
            // 
            label8.AutoSize = true;
            label8.Location = new System.Drawing.Point(13, 96);
            label8.Name = "label8";
            label8.Size = new System.Drawing.Size(55, 13);
            label8.TabIndex = 8;
            label8.Text = "前景色:";
            // 
            // label7
            // 
            label7.AutoSize = true;
            label7.Location = new System.Drawing.Point(13, 70);
            label7.Name = "label7";
            label7.Size = new System.Drawing.Size(59, 13);
            label7.TabIndex = 7;
            label7.Text = "背景色:";
            // 
            // label6
            // 
            label6.AutoSize = true;
            label6.Location = new System.Drawing.Point(13, 127);
            label6.Name = "label6";
            label6.Size = new System.Drawing.Size(94, 13);
            label6.TabIndex = 6;
            label6.Text = "竖直对齐:";
            // 
            // label5
            // 
            label5.AutoSize = true;
            label5.Location = new System.Drawing.Point(13, 154);
            label5.Name = "label5";
            label5.Size = new System.Drawing.Size(106, 13);
            label5.TabIndex = 5;
            label5.Text = "水平对齐:";

            // 
            // nrTitleHeight
            // 
            nrTitleHeight.Location = new System.Drawing.Point(60, 38);
            nrTitleHeight.Name = "nrTitleHeight";
            nrTitleHeight.Size = new System.Drawing.Size(46, 20);
            nrTitleHeight.TabIndex = 4;
            nrTitleHeight.ValueChanged += new EventHandler(nrTitleHeight_ValueChanged);
            // 
            // label4
            // 
            label4.AutoSize = true;
            label4.Location = new System.Drawing.Point(13, 40);
            label4.Name = "label4";
            label4.Size = new System.Drawing.Size(41, 13);
            label4.TabIndex = 3;
            label4.Text = "高:";
            // 
            // txtSpreadTitle
            // 
            txtSpreadTitle.Location = new System.Drawing.Point(50, 186);
            txtSpreadTitle.Name = "txtSpreadTitle";
            txtSpreadTitle.Size = new System.Drawing.Size(316, 20);
            txtSpreadTitle.TabIndex = 2;
            // 
            // label3
            // 
            label3.AutoSize = true;
            label3.Location = new System.Drawing.Point(13, 186);
            label3.Name = "label3";
            label3.Size = new System.Drawing.Size(31, 13);
            label3.TabIndex = 1;
            label3.Text = "文本:";
            // 
            // ckSpreadVisible
            // 
            ckSpreadVisible.AutoSize = true;
            ckSpreadVisible.Location = new System.Drawing.Point(16, 20);
            ckSpreadVisible.Name = "ckSpreadVisible";
            ckSpreadVisible.Size = new System.Drawing.Size(56, 17);
            ckSpreadVisible.TabIndex = 0;
            ckSpreadVisible.Text = "可见";
            ckSpreadVisible.UseVisualStyleBackColor = true;
            ckSpreadVisible.CheckedChanged += new EventHandler(ckSpreadVisible_CheckedChanged);
            // 
            // groupBox2
            // 
            groupBox2.Controls.Add(cbSheetTitleHorizontal);
            groupBox2.Controls.Add(cbSheetTitleVertical);
            groupBox2.Controls.Add(btnSheetTitleForeColor);
            groupBox2.Controls.Add(btnSheetTitleBackColor);
            groupBox2.Controls.Add(label9);
            groupBox2.Controls.Add(label10);
            groupBox2.Controls.Add(label11);
            groupBox2.Controls.Add(label12);
            groupBox2.Controls.Add(nrSheetTitleHeight);
            groupBox2.Controls.Add(label13);
            groupBox2.Controls.Add(txtSheetTitle);
            groupBox2.Controls.Add(label14);
            groupBox2.Controls.Add(ckSheetTitle);
            groupBox2.Location = new System.Drawing.Point(414, 315);
            groupBox2.Name = "groupBox2";
            groupBox2.Size = new System.Drawing.Size(373, 216);
            groupBox2.TabIndex = 30;
            groupBox2.TabStop = false;
            groupBox2.Text = "设置活动表标题";
            // 
            // cbSheetTitleHorizontal
            // 
            cbSheetTitleHorizontal.FormattingEnabled = true;
            cbSheetTitleHorizontal.Items.AddRange(new object[] {
            "Left",
            "Center",
            "Right",
            "General",
            "Justify",
            "Distributed"});
            cbSheetTitleHorizontal.Location = new System.Drawing.Point(126, 151);
            cbSheetTitleHorizontal.Name = "cbSheetTitleHorizontal";
            cbSheetTitleHorizontal.Size = new System.Drawing.Size(121, 21);
            cbSheetTitleHorizontal.TabIndex = 12;
            cbSheetTitleHorizontal.SelectedIndexChanged += new EventHandler(cbSheetTitleHorizontal_SelectedIndexChanged);
            // 
            // cbSheetTitleVertical
            // 
            cbSheetTitleVertical.FormattingEnabled = true;
            cbSheetTitleVertical.Items.AddRange(new object[] {
            "Top",
            "Center",
            "Bottom",
            "General",
            "Justify",
            "Distributed"});
            cbSheetTitleVertical.Location = new System.Drawing.Point(126, 124);
            cbSheetTitleVertical.Name = "cbSheetTitleVertical";
            cbSheetTitleVertical.Size = new System.Drawing.Size(121, 21);
            cbSheetTitleVertical.TabIndex = 11;
            cbSheetTitleVertical.SelectedIndexChanged += new EventHandler(cbSheetTitleVertical_SelectedIndexChanged);
            // 
            // btnSheetTitleForeColor
            // 
            btnSheetTitleForeColor.Location = new System.Drawing.Point(74, 91);
            btnSheetTitleForeColor.Name = "btnSheetTitleForeColor";
            btnSheetTitleForeColor.Size = new System.Drawing.Size(28, 23);
            btnSheetTitleForeColor.TabIndex = 10;
            btnSheetTitleForeColor.Text = "...";
            btnSheetTitleForeColor.UseVisualStyleBackColor = true;
            btnSheetTitleForeColor.Click += new EventHandler(btnSheetTitleForeColor_Click);
            // 
            // btnSheetTitleBackColor
            // 
            btnSheetTitleBackColor.Location = new System.Drawing.Point(74, 64);
            btnSheetTitleBackColor.Name = "btnSheetTitleBackColor";
            btnSheetTitleBackColor.Size = new System.Drawing.Size(28, 23);
            btnSheetTitleBackColor.TabIndex = 9;
            btnSheetTitleBackColor.Text = "...";
            btnSheetTitleBackColor.UseVisualStyleBackColor = true;
            btnSheetTitleBackColor.Click += new EventHandler(btnSheetTitleBackColor_Click);
            // 
            // label9
            // 
            label9.AutoSize = true;
            label9.Location = new System.Drawing.Point(13, 96);
            label9.Name = "label9";
            label9.Size = new System.Drawing.Size(55, 13);
            label9.TabIndex = 8;
            label9.Text = "前景色:";
            // 
            // label10
            // 
            label10.AutoSize = true;
            label10.Location = new System.Drawing.Point(13, 70);
            label10.Name = "label10";
            label10.Size = new System.Drawing.Size(59, 13);
            label10.TabIndex = 7;
            label10.Text = "背景色:";
            // 
            // label11
            // 
            label11.AutoSize = true;
            label11.Location = new System.Drawing.Point(13, 127);
            label11.Name = "label11";
            label11.Size = new System.Drawing.Size(94, 13);
            label11.TabIndex = 6;
            label11.Text = "竖直对齐:";
            // 
            // label12
            // 
            label12.AutoSize = true;
            label12.Location = new System.Drawing.Point(13, 154);
            label12.Name = "label12";
            label12.Size = new System.Drawing.Size(106, 13);
            label12.TabIndex = 5;
            label12.Text = "水平对齐:";
            // 
            // nrSheetTitleHeight
            // 
            nrSheetTitleHeight.Location = new System.Drawing.Point(60, 38);
            nrSheetTitleHeight.Name = "nrSheetTitleHeight";
            nrSheetTitleHeight.Size = new System.Drawing.Size(46, 20);
            nrSheetTitleHeight.TabIndex = 4;
            nrSheetTitleHeight.ValueChanged += new EventHandler(nrSheetTitleHeight_ValueChanged);
            // 
            // label13
            // 
            label13.AutoSize = true;
            label13.Location = new System.Drawing.Point(13, 40);
            label13.Name = "label13";
            label13.Size = new System.Drawing.Size(41, 13);
            label13.TabIndex = 3;
            label13.Text = "高:";
            // 
            // txtSheetTitle
            // 
            txtSheetTitle.Location = new System.Drawing.Point(50, 186);
            txtSheetTitle.Name = "txtSheetTitle";
            txtSheetTitle.Size = new System.Drawing.Size(316, 20);
            txtSheetTitle.TabIndex = 2;
            // 
            // label14
            // 
            label14.AutoSize = true;
            label14.Location = new System.Drawing.Point(13, 186);
            label14.Name = "label14";
            label14.Size = new System.Drawing.Size(31, 13);
            label14.TabIndex = 1;
            label14.Text = "文本:";
            // 
            // ckSheetTitle
            // 
            ckSheetTitle.AutoSize = true;
            ckSheetTitle.Location = new System.Drawing.Point(16, 20);
            ckSheetTitle.Name = "ckSheetTitle";
            ckSheetTitle.Size = new System.Drawing.Size(56, 17);
            ckSheetTitle.TabIndex = 0;
            ckSheetTitle.Text = "可见";
            ckSheetTitle.UseVisualStyleBackColor = true;
            ckSheetTitle.CheckedChanged += new System.EventHandler(ckSheetTitle_CheckedChanged);
            // 
            // titleSubTitle
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(867, 563);
            this.Controls.Add(groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(panel1);
            this.Controls.Add(this.FpSpread1);
            this.Margin = new Padding(2);
            this.Name = "titleSubTitle";
            this.Text = "标题和子标题";
            this.Load += new System.EventHandler(this.titleSubTitle_Load);
            ((System.ComponentModel.ISupportInitialize)(this.FpSpread1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.SheetView1)).EndInit();
            panel1.ResumeLayout(false);
            groupBox1.ResumeLayout(false);
            groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)nrTitleHeight).EndInit();
            groupBox2.ResumeLayout(false);
            groupBox2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)nrSheetTitleHeight).EndInit();
            this.ResumeLayout(false);
        }
    }
}
