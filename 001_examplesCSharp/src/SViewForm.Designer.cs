namespace examplesCSharp
{
    partial class SViewForm
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public SViewForm()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.fpSpread1 = new FarPoint.Win.Spread.FpSpread();
            this.sheetView1 = new FarPoint.Win.Spread.SheetView();
            this.listBox1 = new System.Windows.Forms.ListBox();
            this.label1 = new System.Windows.Forms.Label();
            this.mainMenu1 = new System.Windows.Forms.MainMenu(this.components);
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.menuItem2 = new System.Windows.Forms.MenuItem();
            this.menuItem3 = new System.Windows.Forms.MenuItem();
            this.menuItem4 = new System.Windows.Forms.MenuItem();
            this.menuItem5 = new System.Windows.Forms.MenuItem();
            this.menuItem6 = new System.Windows.Forms.MenuItem();
            this.menuItem7 = new System.Windows.Forms.MenuItem();
            this.menuItem8 = new System.Windows.Forms.MenuItem();
            this.menuItem9 = new System.Windows.Forms.MenuItem();
            this.menuItem10 = new System.Windows.Forms.MenuItem();
            this.menuItem11 = new System.Windows.Forms.MenuItem();
            this.menuItem12 = new System.Windows.Forms.MenuItem();
            this.menuItem13 = new System.Windows.Forms.MenuItem();
            this.menuItem14 = new System.Windows.Forms.MenuItem();
            this.menuItem15 = new System.Windows.Forms.MenuItem();
            this.menuItem16 = new System.Windows.Forms.MenuItem();
            this.menuItem17 = new System.Windows.Forms.MenuItem();
            this.menuItem18 = new System.Windows.Forms.MenuItem();
            this.menuItem19 = new System.Windows.Forms.MenuItem();
            this.menuItem20 = new System.Windows.Forms.MenuItem();
            this.menuItem21 = new System.Windows.Forms.MenuItem();
            this.menuItem22 = new System.Windows.Forms.MenuItem();
            this.menuItem23 = new System.Windows.Forms.MenuItem();
            this.menuItem24 = new System.Windows.Forms.MenuItem();
            this.menuItem25 = new System.Windows.Forms.MenuItem();
            this.menuItem26 = new System.Windows.Forms.MenuItem();
            this.menuItem27 = new System.Windows.Forms.MenuItem();
            this.menuItem28 = new System.Windows.Forms.MenuItem();
            this.menuItem29 = new System.Windows.Forms.MenuItem();
            this.menuItem30 = new System.Windows.Forms.MenuItem();
            this.menuItem31 = new System.Windows.Forms.MenuItem();
            this.menuItem32 = new System.Windows.Forms.MenuItem();
            this.menuItem33 = new System.Windows.Forms.MenuItem();
            this.menuItem34 = new System.Windows.Forms.MenuItem();
            this.menuItem35 = new System.Windows.Forms.MenuItem();
            this.menuItem36 = new System.Windows.Forms.MenuItem();
            this.menuItem37 = new System.Windows.Forms.MenuItem();
            this.menuItem38 = new System.Windows.Forms.MenuItem();
            this.menuItem39 = new System.Windows.Forms.MenuItem();
            this.menuItem40 = new System.Windows.Forms.MenuItem();
            this.menuItem41 = new System.Windows.Forms.MenuItem();
            this.menuItem42 = new System.Windows.Forms.MenuItem();
            this.menuItem43 = new System.Windows.Forms.MenuItem();
            this.menuItem44 = new System.Windows.Forms.MenuItem();
            this.menuItem45 = new System.Windows.Forms.MenuItem();
            this.menuItem46 = new System.Windows.Forms.MenuItem();
            this.menuItem47 = new System.Windows.Forms.MenuItem();
            this.menuItem48 = new System.Windows.Forms.MenuItem();
            this.menuItem49 = new System.Windows.Forms.MenuItem();
            this.menuItem50 = new System.Windows.Forms.MenuItem();
            this.menuItem51 = new System.Windows.Forms.MenuItem();
            this.menuItem52 = new System.Windows.Forms.MenuItem();
            this.menuItem53 = new System.Windows.Forms.MenuItem();
            this.menuItem54 = new System.Windows.Forms.MenuItem();
            this.menuItem55 = new System.Windows.Forms.MenuItem();
            this.menuItem56 = new System.Windows.Forms.MenuItem();
            this.menuItem57 = new System.Windows.Forms.MenuItem();
            this.menuItem58 = new System.Windows.Forms.MenuItem();
            this.menuItem59 = new System.Windows.Forms.MenuItem();
            this.menuItem60 = new System.Windows.Forms.MenuItem();
            this.menuItem61 = new System.Windows.Forms.MenuItem();
            this.menuItem62 = new System.Windows.Forms.MenuItem();
            this.menuItem63 = new System.Windows.Forms.MenuItem();
            this.menuItem64 = new System.Windows.Forms.MenuItem();
            this.menuItem65 = new System.Windows.Forms.MenuItem();
            this.menuItem66 = new System.Windows.Forms.MenuItem();
            this.menuItem67 = new System.Windows.Forms.MenuItem();
            this.menuItem68 = new System.Windows.Forms.MenuItem();
            this.menuItem69 = new System.Windows.Forms.MenuItem();
            this.menuItem70 = new System.Windows.Forms.MenuItem();
            this.menuItem71 = new System.Windows.Forms.MenuItem();
            this.menuItem72 = new System.Windows.Forms.MenuItem();
            this.menuItem73 = new System.Windows.Forms.MenuItem();
            this.menuItem74 = new System.Windows.Forms.MenuItem();
            this.menuItem75 = new System.Windows.Forms.MenuItem();
            this.menuItem76 = new System.Windows.Forms.MenuItem();
            this.menuItem77 = new System.Windows.Forms.MenuItem();
            this.menuItem78 = new System.Windows.Forms.MenuItem();
            this.menuItem79 = new System.Windows.Forms.MenuItem();
            this.menuItem80 = new System.Windows.Forms.MenuItem();
            this.menuItem81 = new System.Windows.Forms.MenuItem();
            this.menuItem82 = new System.Windows.Forms.MenuItem();
            this.menuItem83 = new System.Windows.Forms.MenuItem();
            this.menuItem84 = new System.Windows.Forms.MenuItem();
            this.menuItem85 = new System.Windows.Forms.MenuItem();
            this.menuItem86 = new System.Windows.Forms.MenuItem();
            this.menuItem87 = new System.Windows.Forms.MenuItem();
            this.menuItem88 = new System.Windows.Forms.MenuItem();
            this.menuItem89 = new System.Windows.Forms.MenuItem();
            this.menuItem90 = new System.Windows.Forms.MenuItem();
            this.menuItem91 = new System.Windows.Forms.MenuItem();
            this.menuItem92 = new System.Windows.Forms.MenuItem();
            this.menuItem93 = new System.Windows.Forms.MenuItem();
            this.menuItem94 = new System.Windows.Forms.MenuItem();
            this.menuItem95 = new System.Windows.Forms.MenuItem();
            this.menuItem96 = new System.Windows.Forms.MenuItem();
            this.menuItem97 = new System.Windows.Forms.MenuItem();
            this.menuItem98 = new System.Windows.Forms.MenuItem();
            this.menuItem99 = new System.Windows.Forms.MenuItem();
            this.menuItem100 = new System.Windows.Forms.MenuItem();
            this.menuItem101 = new System.Windows.Forms.MenuItem();
            this.menuItem102 = new System.Windows.Forms.MenuItem();
            this.menuItem103 = new System.Windows.Forms.MenuItem();
            this.menuItem104 = new System.Windows.Forms.MenuItem();
            this.menuItem105 = new System.Windows.Forms.MenuItem();
            this.menuItem106 = new System.Windows.Forms.MenuItem();
            this.menuItem107 = new System.Windows.Forms.MenuItem();
            this.menuItem108 = new System.Windows.Forms.MenuItem();
            this.menuItem109 = new System.Windows.Forms.MenuItem();
            this.menuItem110 = new System.Windows.Forms.MenuItem();
            this.menuItem111 = new System.Windows.Forms.MenuItem();
            this.menuItem112 = new System.Windows.Forms.MenuItem();
            this.menuItem113 = new System.Windows.Forms.MenuItem();
            this.menuItem114 = new System.Windows.Forms.MenuItem();
            this.menuItem115 = new System.Windows.Forms.MenuItem();
            this.menuItem116 = new System.Windows.Forms.MenuItem();
            this.menuItem117 = new System.Windows.Forms.MenuItem();
            this.menuItem118 = new System.Windows.Forms.MenuItem();
            this.menuItem119 = new System.Windows.Forms.MenuItem();
            this.menuItem120 = new System.Windows.Forms.MenuItem();
            this.menuItem121 = new System.Windows.Forms.MenuItem();
            this.menuItem122 = new System.Windows.Forms.MenuItem();
            this.menuItem123 = new System.Windows.Forms.MenuItem();
            this.menuItem124 = new System.Windows.Forms.MenuItem();
            this.menuItem125 = new System.Windows.Forms.MenuItem();
            this.menuItem126 = new System.Windows.Forms.MenuItem();
            this.menuItem127 = new System.Windows.Forms.MenuItem();
            this.menuItem128 = new System.Windows.Forms.MenuItem();
            this.menuItem129 = new System.Windows.Forms.MenuItem();
            this.menuItem130 = new System.Windows.Forms.MenuItem();
            this.menuItem131 = new System.Windows.Forms.MenuItem();
            this.menuItem132 = new System.Windows.Forms.MenuItem();
            this.menuItem133 = new System.Windows.Forms.MenuItem();
            this.menuItem134 = new System.Windows.Forms.MenuItem();
            this.menuItem135 = new System.Windows.Forms.MenuItem();
            this.menuItem136 = new System.Windows.Forms.MenuItem();
            this.menuItem137 = new System.Windows.Forms.MenuItem();
            this.menuItem138 = new System.Windows.Forms.MenuItem();
            this.menuItem139 = new System.Windows.Forms.MenuItem();
            this.menuItem140 = new System.Windows.Forms.MenuItem();
            this.menuItem141 = new System.Windows.Forms.MenuItem();
            this.menuItem142 = new System.Windows.Forms.MenuItem();
            this.menuItem143 = new System.Windows.Forms.MenuItem();
            this.menuItem144 = new System.Windows.Forms.MenuItem();
            this.menuItem145 = new System.Windows.Forms.MenuItem();
            this.menuItem146 = new System.Windows.Forms.MenuItem();
            this.menuItem147 = new System.Windows.Forms.MenuItem();
            this.menuItem148 = new System.Windows.Forms.MenuItem();
            this.menuItem149 = new System.Windows.Forms.MenuItem();
            this.menuItem150 = new System.Windows.Forms.MenuItem();
            this.menuItem151 = new System.Windows.Forms.MenuItem();
            this.menuItem152 = new System.Windows.Forms.MenuItem();
            this.menuItem153 = new System.Windows.Forms.MenuItem();
            this.menuItem154 = new System.Windows.Forms.MenuItem();
            this.menuItem155 = new System.Windows.Forms.MenuItem();
            this.menuItem156 = new System.Windows.Forms.MenuItem();
            this.menuItem157 = new System.Windows.Forms.MenuItem();
            this.menuItem158 = new System.Windows.Forms.MenuItem();
            this.menuItem159 = new System.Windows.Forms.MenuItem();
            this.menuItem160 = new System.Windows.Forms.MenuItem();
            this.menuItem161 = new System.Windows.Forms.MenuItem();
            this.menuItem162 = new System.Windows.Forms.MenuItem();
            this.menuItem163 = new System.Windows.Forms.MenuItem();
            this.menuItem164 = new System.Windows.Forms.MenuItem();
            this.menuItem165 = new System.Windows.Forms.MenuItem();
            this.menuItem166 = new System.Windows.Forms.MenuItem();
            this.menuItem167 = new System.Windows.Forms.MenuItem();
            this.menuItem168 = new System.Windows.Forms.MenuItem();
            this.menuItem169 = new System.Windows.Forms.MenuItem();
            this.menuItem170 = new System.Windows.Forms.MenuItem();
            this.menuItem171 = new System.Windows.Forms.MenuItem();
            this.menuItem172 = new System.Windows.Forms.MenuItem();
            this.menuItem173 = new System.Windows.Forms.MenuItem();
            this.menuItem174 = new System.Windows.Forms.MenuItem();
            this.menuItem175 = new System.Windows.Forms.MenuItem();
            this.menuItem176 = new System.Windows.Forms.MenuItem();
            this.menuItem177 = new System.Windows.Forms.MenuItem();
            this.menuItem178 = new System.Windows.Forms.MenuItem();
            this.menuItem179 = new System.Windows.Forms.MenuItem();
            this.menuItem180 = new System.Windows.Forms.MenuItem();
            this.menuItem181 = new System.Windows.Forms.MenuItem();
            this.menuItem182 = new System.Windows.Forms.MenuItem();
            this.menuItem183 = new System.Windows.Forms.MenuItem();
            this.menuItem184 = new System.Windows.Forms.MenuItem();
            this.menuItem185 = new System.Windows.Forms.MenuItem();
            this.menuItem186 = new System.Windows.Forms.MenuItem();
            this.menuItem187 = new System.Windows.Forms.MenuItem();
            this.menuItem188 = new System.Windows.Forms.MenuItem();
            this.menuItem189 = new System.Windows.Forms.MenuItem();
            this.menuItem190 = new System.Windows.Forms.MenuItem();
            this.menuItem191 = new System.Windows.Forms.MenuItem();
            this.menuItem192 = new System.Windows.Forms.MenuItem();
            ((System.ComponentModel.ISupportInitialize)(this.fpSpread1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.sheetView1)).BeginInit();
            this.SuspendLayout();
            // 
            // fpSpread1
            // 
            this.fpSpread1.Location = new System.Drawing.Point(8, 8);
            this.fpSpread1.Name = "fpSpread1";
            this.fpSpread1.Sheets.AddRange(new FarPoint.Win.Spread.SheetView[] {
            this.sheetView1});
            this.fpSpread1.Size = new System.Drawing.Size(560, 330);
            this.fpSpread1.TabIndex = 0;
            this.fpSpread1.ChildViewCreated += new FarPoint.Win.Spread.ChildViewCreatedEventHandler(this.fpSpread1_ChildViewCreated_1);
            this.fpSpread1.Click += new System.EventHandler(this.fpSpread1_Click);
            // 
            // sheetView1
            // 
            this.sheetView1.SheetName = "Sheet1";
            this.sheetView1.CellChanged += new FarPoint.Win.Spread.SheetViewEventHandler(this.sheetView1_CellChanged);
            this.sheetView1.PropertyChanged += new FarPoint.Win.Spread.SheetViewPropertyChangeEventHandler(this.sheetView1_PropertyChanged);
            // 
            // listBox1
            // 
            this.listBox1.Location = new System.Drawing.Point(576, 8);
            this.listBox1.Name = "listBox1";
            this.listBox1.Size = new System.Drawing.Size(200, 329);
            this.listBox1.TabIndex = 1;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(8, 346);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(768, 40);
            this.label1.TabIndex = 2;
            // 
            // mainMenu1
            // 
            this.mainMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItem1,
            this.menuItem2,
            this.menuItem25,
            this.menuItem153,
            this.menuItem5,
            this.menuItem77,
            this.menuItem3,
            this.menuItem100});
            // 
            // menuItem1
            // 
            this.menuItem1.Index = 0;
            this.menuItem1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItem6,
            this.menuItem7,
            this.menuItem8});
            this.menuItem1.Text = "构造函数";
            // 
            // menuItem2
            // 
            this.menuItem2.Index = 1;
            this.menuItem2.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItem101,
            this.menuItem102,
            this.menuItem103,
            this.menuItem104,
            this.menuItem105,
            this.menuItem106,
            this.menuItem107,
            this.menuItem108,
            this.menuItem109,
            this.menuItem110,
            this.menuItem111,
            this.menuItem112,
            this.menuItem113,
            this.menuItem114,
            this.menuItem115,
            this.menuItem116,
            this.menuItem9,
            this.menuItem10,
            this.menuItem11,
            this.menuItem12,
            this.menuItem13,
            this.menuItem14,
            this.menuItem117,
            this.menuItem118,
            this.menuItem119,
            this.menuItem120,
            this.menuItem121,
            this.menuItem122,
            this.menuItem123,
            this.menuItem124,
            this.menuItem125,
            this.menuItem126,
            this.menuItem127,
            this.menuItem128,
            this.menuItem129,
            this.menuItem130,
            this.menuItem15,
            this.menuItem16,
            this.menuItem17,
            this.menuItem18,
            this.menuItem19,
            this.menuItem131,
            this.menuItem132,
            this.menuItem133,
            this.menuItem20,
            this.menuItem134,
            this.menuItem21,
            this.menuItem22,
            this.menuItem23,
            this.menuItem24});
            this.menuItem2.Text = "方法 A-G";
            // 
            // menuItem25
            // 
            this.menuItem25.Index = 2;
            this.menuItem25.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItem26,
            this.menuItem27,
            this.menuItem135,
            this.menuItem136,
            this.menuItem137,
            this.menuItem138,
            this.menuItem139,
            this.menuItem140,
            this.menuItem141,
            this.menuItem28,
            this.menuItem29,
            this.menuItem142,
            this.menuItem143,
            this.menuItem144,
            this.menuItem30,
            this.menuItem145,
            this.menuItem146,
            this.menuItem31,
            this.menuItem32,
            this.menuItem33,
            this.menuItem147,
            this.menuItem148,
            this.menuItem149,
            this.menuItem150,
            this.menuItem151,
            this.menuItem184,
            this.menuItem34,
            this.menuItem35,
            this.menuItem36,
            this.menuItem37,
            this.menuItem38,
            this.menuItem39,
            this.menuItem40,
            this.menuItem152});
            this.menuItem25.Text = "方法 G-O";
            // 
            // menuItem153
            // 
            this.menuItem153.Index = 3;
            this.menuItem153.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItem154,
            this.menuItem155,
            this.menuItem156,
            this.menuItem41,
            this.menuItem42,
            this.menuItem157,
            this.menuItem158,
            this.menuItem159,
            this.menuItem160,
            this.menuItem161,
            this.menuItem43,
            this.menuItem4,
            this.menuItem44,
            this.menuItem45,
            this.menuItem46,
            this.menuItem47,
            this.menuItem48,
            this.menuItem49,
            this.menuItem162,
            this.menuItem163,
            this.menuItem164,
            this.menuItem165,
            this.menuItem166,
            this.menuItem167,
            this.menuItem168,
            this.menuItem169,
            this.menuItem170,
            this.menuItem171,
            this.menuItem172,
            this.menuItem179,
            this.menuItem50,
            this.menuItem51,
            this.menuItem52,
            this.menuItem53,
            this.menuItem54,
            this.menuItem55,
            this.menuItem56,
            this.menuItem57,
            this.menuItem192});
            this.menuItem153.Text = "方法 R-S";
            // 
            // menuItem5
            // 
            this.menuItem5.Index = 4;
            this.menuItem5.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItem58,
            this.menuItem173,
            this.menuItem174,
            this.menuItem59,
            this.menuItem60,
            this.menuItem61,
            this.menuItem175,
            this.menuItem176,
            this.menuItem177,
            this.menuItem178,
            this.menuItem62,
            this.menuItem63,
            this.menuItem180,
            this.menuItem64,
            this.menuItem65,
            this.menuItem66,
            this.menuItem181,
            this.menuItem182,
            this.menuItem67,
            this.menuItem68,
            this.menuItem69,
            this.menuItem70,
            this.menuItem71,
            this.menuItem72,
            this.menuItem73,
            this.menuItem74,
            this.menuItem75,
            this.menuItem76});
            this.menuItem5.Text = "属性 A-D";
            // 
            // menuItem77
            // 
            this.menuItem77.Index = 5;
            this.menuItem77.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItem183,
            this.menuItem78,
            this.menuItem79,
            this.menuItem80,
            this.menuItem81,
            this.menuItem82,
            this.menuItem83,
            this.menuItem84,
            this.menuItem185,
            this.menuItem85,
            this.menuItem86,
            this.menuItem87,
            this.menuItem88,
            this.menuItem89,
            this.menuItem90,
            this.menuItem188,
            this.menuItem91,
            this.menuItem92,
            this.menuItem93,
            this.menuItem189,
            this.menuItem190,
            this.menuItem94,
            this.menuItem95,
            this.menuItem191,
            this.menuItem96,
            this.menuItem97,
            this.menuItem98,
            this.menuItem99});
            this.menuItem77.Text = "属性 F-Z";
            // 
            // menuItem3
            // 
            this.menuItem3.Index = 6;
            this.menuItem3.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItem186,
            this.menuItem187});
            this.menuItem3.Text = "事件";
            // 
            // menuItem4
            // 
            this.menuItem4.Index = 11;
            this.menuItem4.Text = "-";
            this.menuItem4.Click += new System.EventHandler(this.menuItem4_Click);
            // 
            // menuItem6
            // 
            this.menuItem6.Index = 0;
            this.menuItem6.Text = "SheetView(DefaultSheetDataModel)";
            this.menuItem6.Click += new System.EventHandler(this.menuItem6_Click);
            // 
            // menuItem7
            // 
            this.menuItem7.Index = 1;
            this.menuItem7.Text = "SheetView(DefaultSheetDataModel, NamedStyleCollection)";
            this.menuItem7.Click += new System.EventHandler(this.menuItem7_Click);
            // 
            // menuItem8
            // 
            this.menuItem8.Index = 2;
            this.menuItem8.Text = "SheetView(String)";
            this.menuItem8.Click += new System.EventHandler(this.menuItem8_Click);
            // 
            // menuItem9
            // 
            this.menuItem9.Index = 16;
            this.menuItem9.Text = "CopyRange";
            this.menuItem9.Click += new System.EventHandler(this.menuItem9_Click);
            // 
            // menuItem10
            // 
            this.menuItem10.Index = 17;
            this.menuItem10.Text = "ExpandRow";
            this.menuItem10.Click += new System.EventHandler(this.menuItem10_Click);
            // 
            // menuItem11
            // 
            this.menuItem11.Index = 18;
            this.menuItem11.Text = "FillRange";
            this.menuItem11.Click += new System.EventHandler(this.menuItem11_Click);
            // 
            // menuItem12
            // 
            this.menuItem12.Index = 19;
            this.menuItem12.Text = "FindChildView";
            this.menuItem12.Click += new System.EventHandler(this.menuItem12_Click);
            // 
            // menuItem13
            // 
            this.menuItem13.Index = 20;
            this.menuItem13.Text = "GetChildRelation";
            this.menuItem13.Click += new System.EventHandler(this.menuItem13_Click);
            // 
            // menuItem14
            // 
            this.menuItem14.Index = 21;
            this.menuItem14.Text = "FindChildView (三层)";
            this.menuItem14.Click += new System.EventHandler(this.menuItem14_Click);
            // 
            // menuItem15
            // 
            this.menuItem15.Index = 36;
            this.menuItem15.Text = "GetClip";
            this.menuItem15.Click += new System.EventHandler(this.menuItem15_Click);
            // 
            // menuItem16
            // 
            this.menuItem16.Index = 37;
            this.menuItem16.Text = "GetClipValue";
            this.menuItem16.Click += new System.EventHandler(this.menuItem16_Click);
            // 
            // menuItem17
            // 
            this.menuItem17.Index = 38;
            this.menuItem17.Text = "GetColumnAutoText";
            this.menuItem17.Click += new System.EventHandler(this.menuItem17_Click);
            // 
            // menuItem18
            // 
            this.menuItem18.Index = 39;
            this.menuItem18.Text = "GetColumnSortIndicator";
            this.menuItem18.Click += new System.EventHandler(this.menuItem18_Click);
            // 
            // menuItem19
            // 
            this.menuItem19.Index = 40;
            this.menuItem19.Text = "GetColumnWidth";
            this.menuItem19.Click += new System.EventHandler(this.menuItem19_Click);
            // 
            // menuItem20
            // 
            this.menuItem20.Index = 44;
            this.menuItem20.Text = "GetFormula";
            this.menuItem20.Click += new System.EventHandler(this.menuItem20_Click);
            // 
            // menuItem21
            // 
            this.menuItem21.Index = 46;
            this.menuItem21.Text = "GetModelColumnFromViewColumn";
            this.menuItem21.Click += new System.EventHandler(this.menuItem21_Click);
            // 
            // menuItem22
            // 
            this.menuItem22.Index = 47;
            this.menuItem22.Text = "GetModelRowFromViewRow";
            this.menuItem22.Click += new System.EventHandler(this.menuItem22_Click);
            // 
            // menuItem23
            // 
            this.menuItem23.Index = 48;
            this.menuItem23.Text = "GetNote";
            this.menuItem23.Click += new System.EventHandler(this.menuItem23_Click);
            // 
            // menuItem24
            // 
            this.menuItem24.Index = 49;
            this.menuItem24.Text = "GetPreferredCellSize";
            this.menuItem24.Click += new System.EventHandler(this.menuItem24_Click);
            // 
            // menuItem26
            // 
            this.menuItem26.Index = 0;
            this.menuItem26.Text = "GetPreferredColumnWidth";
            this.menuItem26.Click += new System.EventHandler(this.menuItem26_Click);
            // 
            // menuItem27
            // 
            this.menuItem27.Index = 1;
            this.menuItem27.Text = "GetPreferredRowHeight";
            this.menuItem27.Click += new System.EventHandler(this.menuItem27_Click);
            // 
            // menuItem28
            // 
            this.menuItem28.Index = 9;
            this.menuItem28.Text = "GetRowAutoText";
            this.menuItem28.Click += new System.EventHandler(this.menuItem28_Click);
            // 
            // menuItem29
            // 
            this.menuItem29.Index = 10;
            this.menuItem29.Text = "GetRowHeight";
            this.menuItem29.Click += new System.EventHandler(this.menuItem29_Click);
            // 
            // menuItem30
            // 
            this.menuItem30.Index = 14;
            this.menuItem30.Text = "GetStyleInfo";
            this.menuItem30.Click += new System.EventHandler(this.menuItem30_Click);
            // 
            // menuItem31
            // 
            this.menuItem31.Index = 17;
            this.menuItem31.Text = "GetValue";
            this.menuItem31.Click += new System.EventHandler(this.menuItem31_Click);
            // 
            // menuItem32
            // 
            this.menuItem32.Index = 18;
            this.menuItem32.Text = "GetViewColumnFromModelColumn";
            this.menuItem32.Click += new System.EventHandler(this.menuItem32_Click);
            // 
            // menuItem33
            // 
            this.menuItem33.Index = 19;
            this.menuItem33.Text = "GetViewRowFromModelRow";
            this.menuItem33.Click += new System.EventHandler(this.menuItem33_Click);
            // 
            // menuItem34
            // 
            this.menuItem34.Index = 26;
            this.menuItem34.Text = "LoadTextFile (Stream)";
            this.menuItem34.Click += new System.EventHandler(this.menuItem34_Click);
            // 
            // menuItem35
            // 
            this.menuItem35.Index = 27;
            this.menuItem35.Text = "LoadTextFile (Stream, 分隔符)";
            this.menuItem35.Click += new System.EventHandler(this.menuItem35_Click);
            // 
            // menuItem36
            // 
            this.menuItem36.Index = 28;
            this.menuItem36.Text = "LoadTextFile (String)";
            this.menuItem36.Click += new System.EventHandler(this.menuItem36_Click);
            // 
            // menuItem37
            // 
            this.menuItem37.Index = 29;
            this.menuItem37.Text = "LoadTextFile (String, 标题, 分隔符)";
            this.menuItem37.Click += new System.EventHandler(this.menuItem37_Click);
            // 
            // menuItem38
            // 
            this.menuItem38.Index = 30;
            this.menuItem38.Text = "MoveRange";
            this.menuItem38.Click += new System.EventHandler(this.menuItem38_Click);
            // 
            // menuItem39
            // 
            this.menuItem39.Index = 31;
            this.menuItem39.Text = "OpenExcel (Int32)";
            this.menuItem39.Click += new System.EventHandler(this.menuItem39_Click);
            // 
            // menuItem40
            // 
            this.menuItem40.Index = 32;
            this.menuItem40.Text = "OpenExcel (String)";
            this.menuItem40.Click += new System.EventHandler(this.menuItem40_Click);
            // 
            // menuItem41
            // 
            this.menuItem41.Index = 3;
            this.menuItem41.Text = "Recalculate";
            this.menuItem41.Click += new System.EventHandler(this.menuItem41_Click);
            // 
            // menuItem42
            // 
            this.menuItem42.Index = 4;
            this.menuItem42.Text = "RecalculateAll";
            this.menuItem42.Click += new System.EventHandler(this.menuItem42_Click);
            // 
            // menuItem43
            // 
            this.menuItem43.Index = 10;
            this.menuItem43.Text = "Reset";
            this.menuItem43.Click += new System.EventHandler(this.menuItem43_Click);
            // 
            // menuItem44
            // 
            this.menuItem44.Index = 12;
            this.menuItem44.Text = "SaveTextFile (Stream)";
            this.menuItem44.Click += new System.EventHandler(this.menuItem44_Click);
            // 
            // menuItem45
            // 
            this.menuItem45.Index = 13;
            this.menuItem45.Text = "SaveTextFile (Stream, 标题, 分隔符)";
            this.menuItem45.Click += new System.EventHandler(this.menuItem45_Click);
            // 
            // menuItem46
            // 
            this.menuItem46.Index = 14;
            this.menuItem46.Text = "SaveTextFile (String)";
            this.menuItem46.Click += new System.EventHandler(this.menuItem46_Click);
            // 
            // menuItem47
            // 
            this.menuItem47.Index = 15;
            this.menuItem47.Text = "SaveTextFile (String, 标题, 分隔符)";
            this.menuItem47.Click += new System.EventHandler(this.menuItem47_Click);
            // 
            // menuItem48
            // 
            this.menuItem48.Index = 16;
            this.menuItem48.Text = "SaveTextFileRange (Stream)";
            this.menuItem48.Click += new System.EventHandler(this.menuItem48_Click);
            // 
            // menuItem49
            // 
            this.menuItem49.Index = 17;
            this.menuItem49.Text = "SaveTextFileRange (String)";
            this.menuItem49.Click += new System.EventHandler(this.menuItem49_Click);
            // 
            // menuItem50
            // 
            this.menuItem50.Index = 30;
            this.menuItem50.Text = "SortRange";
            this.menuItem50.Click += new System.EventHandler(this.menuItem50_Click);
            // 
            // menuItem51
            // 
            this.menuItem51.Index = 31;
            this.menuItem51.Text = "SortColumns";
            this.menuItem51.Click += new System.EventHandler(this.menuItem51_Click);
            // 
            // menuItem52
            // 
            this.menuItem52.Index = 32;
            this.menuItem52.Text = "SortColumns (IComparer)";
            this.menuItem52.Click += new System.EventHandler(this.menuItem52_Click);
            // 
            // menuItem53
            // 
            this.menuItem53.Index = 33;
            this.menuItem53.Text = "SortColumns (SortInfo[])";
            this.menuItem53.Click += new System.EventHandler(this.menuItem53_Click);
            // 
            // menuItem54
            // 
            this.menuItem54.Index = 34;
            this.menuItem54.Text = "SortRows";
            this.menuItem54.Click += new System.EventHandler(this.menuItem54_Click);
            // 
            // menuItem55
            // 
            this.menuItem55.Index = 35;
            this.menuItem55.Text = "SortRows (IComparer)";
            this.menuItem55.Click += new System.EventHandler(this.menuItem55_Click);
            // 
            // menuItem56
            // 
            this.menuItem56.Index = 36;
            this.menuItem56.Text = "SortRows (SortInfo[])";
            this.menuItem56.Click += new System.EventHandler(this.menuItem56_Click);
            // 
            // menuItem57
            // 
            this.menuItem57.Index = 37;
            this.menuItem57.Text = "SwapRange";
            this.menuItem57.Click += new System.EventHandler(this.menuItem57_Click);
            // 
            // menuItem58
            // 
            this.menuItem58.Index = 0;
            this.menuItem58.Text = "ActiveColumn/ActiveRow";
            this.menuItem58.Click += new System.EventHandler(this.menuItem58_Click);
            // 
            // menuItem59
            // 
            this.menuItem59.Index = 3;
            this.menuItem59.Text = "ActiveSkin";
            this.menuItem59.Click += new System.EventHandler(this.menuItem59_Click);
            // 
            // menuItem60
            // 
            this.menuItem60.Index = 4;
            this.menuItem60.Text = "AlternatingRows";
            this.menuItem60.Click += new System.EventHandler(this.menuItem60_Click);
            // 
            // menuItem61
            // 
            this.menuItem61.Index = 5;
            this.menuItem61.Text = "AutoCalculation";
            this.menuItem61.Click += new System.EventHandler(this.menuItem61_Click);
            // 
            // menuItem62
            // 
            this.menuItem62.Index = 10;
            this.menuItem62.Text = "Cells";
            this.menuItem62.Click += new System.EventHandler(this.menuItem62_Click);
            // 
            // menuItem63
            // 
            this.menuItem63.Index = 11;
            this.menuItem63.Text = "ChildRelationCount";
            this.menuItem63.Click += new System.EventHandler(this.menuItem63_Click);
            // 
            // menuItem64
            // 
            this.menuItem64.Index = 13;
            this.menuItem64.Text = "ColumnCount/RowCount";
            this.menuItem64.Click += new System.EventHandler(this.menuItem64_Click);
            // 
            // menuItem65
            // 
            this.menuItem65.Index = 14;
            this.menuItem65.Text = "ColumnHeader/RowHeader";
            this.menuItem65.Click += new System.EventHandler(this.menuItem65_Click);
            // 
            // menuItem66
            // 
            this.menuItem66.Index = 15;
            this.menuItem66.Text = "ColumnHeaderAutoText/RowHeaderAutoText";
            this.menuItem66.Click += new System.EventHandler(this.menuItem66_Click);
            // 
            // menuItem67
            // 
            this.menuItem67.Index = 18;
            this.menuItem67.Text = "ColumnHeaderRowCount/RowHeaderColumnCount";
            this.menuItem67.Click += new System.EventHandler(this.menuItem67_Click);
            // 
            // menuItem68
            // 
            this.menuItem68.Index = 19;
            this.menuItem68.Text = "ColumnHeaderVisible/RowHeaderVisible";
            this.menuItem68.Click += new System.EventHandler(this.menuItem68_Click);
            // 
            // menuItem69
            // 
            this.menuItem69.Index = 20;
            this.menuItem69.Text = "Columns/Rows";
            this.menuItem69.Click += new System.EventHandler(this.menuItem69_Click);
            // 
            // menuItem70
            // 
            this.menuItem70.Index = 21;
            this.menuItem70.Text = "DataAutoCellTypes";
            this.menuItem70.Click += new System.EventHandler(this.menuItem70_Click);
            // 
            // menuItem71
            // 
            this.menuItem71.Index = 22;
            this.menuItem71.Text = "DataAutoHeadings";
            this.menuItem71.Click += new System.EventHandler(this.menuItem71_Click);
            // 
            // menuItem72
            // 
            this.menuItem72.Index = 23;
            this.menuItem72.Text = "DataAutoSizeColumns";
            this.menuItem72.Click += new System.EventHandler(this.menuItem72_Click);
            // 
            // menuItem73
            // 
            this.menuItem73.Index = 24;
            this.menuItem73.Text = "DataMember";
            this.menuItem73.Click += new System.EventHandler(this.menuItem73_Click);
            // 
            // menuItem74
            // 
            this.menuItem74.Index = 25;
            this.menuItem74.Text = "DataSource";
            this.menuItem74.Click += new System.EventHandler(this.menuItem74_Click);
            // 
            // menuItem75
            // 
            this.menuItem75.Index = 26;
            this.menuItem75.Text = "DefaultStyle";
            this.menuItem75.Click += new System.EventHandler(this.menuItem75_Click);
            // 
            // menuItem76
            // 
            this.menuItem76.Index = 27;
            this.menuItem76.Text = "DefaultStyleName";
            this.menuItem76.Click += new System.EventHandler(this.menuItem76_Click);
            // 
            // menuItem78
            // 
            this.menuItem78.Index = 1;
            this.menuItem78.Text = "GrayAreaBackColor";
            this.menuItem78.Click += new System.EventHandler(this.menuItem78_Click);
            // 
            // menuItem79
            // 
            this.menuItem79.Index = 2;
            this.menuItem79.Text = "HorizontalGridLine/VerticalGridLine";
            this.menuItem79.Click += new System.EventHandler(this.menuItem79_Click);
            // 
            // menuItem80
            // 
            this.menuItem80.Index = 3;
            this.menuItem80.Text = "Iteration";
            this.menuItem80.Click += new System.EventHandler(this.menuItem80_Click);
            // 
            // menuItem81
            // 
            this.menuItem81.Index = 4;
            this.menuItem81.Text = "LockBackColor/LockForeColor";
            this.menuItem81.Click += new System.EventHandler(this.menuItem81_Click);
            // 
            // menuItem82
            // 
            this.menuItem82.Index = 5;
            this.menuItem82.Text = "MaximumChange/MaximumIterations";
            this.menuItem82.Click += new System.EventHandler(this.menuItem82_Click);
            // 
            // menuItem83
            // 
            this.menuItem83.Index = 6;
            this.menuItem83.Text = "Models";
            this.menuItem83.Click += new System.EventHandler(this.menuItem83_Click);
            // 
            // menuItem84
            // 
            this.menuItem84.Index = 7;
            this.menuItem84.Text = "NamedStyles";
            this.menuItem84.Click += new System.EventHandler(this.menuItem84_Click);
            // 
            // menuItem85
            // 
            this.menuItem85.Index = 9;
            this.menuItem85.Text = "OperationMode";
            this.menuItem85.Click += new System.EventHandler(this.menuItem85_Click);
            // 
            // menuItem86
            // 
            this.menuItem86.Index = 10;
            this.menuItem86.Text = "Parent";
            this.menuItem86.Click += new System.EventHandler(this.menuItem86_Click);
            // 
            // menuItem87
            // 
            this.menuItem87.Index = 11;
            this.menuItem87.Text = "-";
            this.menuItem87.Click += new System.EventHandler(this.menuItem87_Click);
            // 
            // menuItem88
            // 
            this.menuItem88.Index = 12;
            this.menuItem88.Text = "Protect";
            this.menuItem88.Click += new System.EventHandler(this.menuItem88_Click);
            // 
            // menuItem89
            // 
            this.menuItem89.Index = 13;
            this.menuItem89.Text = "ReferenceStyle";
            this.menuItem89.Click += new System.EventHandler(this.menuItem89_Click);
            // 
            // menuItem90
            // 
            this.menuItem90.Index = 14;
            this.menuItem90.Text = "RestrictColumns/RestrictRows";
            this.menuItem90.Click += new System.EventHandler(this.menuItem90_Click);
            // 
            // menuItem91
            // 
            this.menuItem91.Index = 16;
            this.menuItem91.Text = "SelectionBackColor";
            this.menuItem91.Click += new System.EventHandler(this.menuItem91_Click);
            // 
            // menuItem92
            // 
            this.menuItem92.Index = 17;
            this.menuItem92.Text = "SelectionCount";
            this.menuItem92.Click += new System.EventHandler(this.menuItem92_Click);
            // 
            // menuItem93
            // 
            this.menuItem93.Index = 18;
            this.menuItem93.Text = "SelectionForeColor";
            this.menuItem93.Click += new System.EventHandler(this.menuItem93_Click);
            // 
            // menuItem94
            // 
            this.menuItem94.Index = 21;
            this.menuItem94.Text = "SheetCornerStyle";
            this.menuItem94.Click += new System.EventHandler(this.menuItem94_Click);
            // 
            // menuItem95
            // 
            this.menuItem95.Index = 22;
            this.menuItem95.Text = "SheetCornerStyleName";
            this.menuItem95.Click += new System.EventHandler(this.menuItem95_Click);
            // 
            // menuItem96
            // 
            this.menuItem96.Index = 24;
            this.menuItem96.Text = "SheetName";
            this.menuItem96.Click += new System.EventHandler(this.menuItem96_Click);
            // 
            // menuItem97
            // 
            this.menuItem97.Index = 25;
            this.menuItem97.Text = "StartingColumnNumber/StartingRowNumber";
            this.menuItem97.Click += new System.EventHandler(this.menuItem97_Click);
            // 
            // menuItem98
            // 
            this.menuItem98.Index = 26;
            this.menuItem98.Text = "Tag";
            this.menuItem98.Click += new System.EventHandler(this.menuItem98_Click);
            // 
            // menuItem99
            // 
            this.menuItem99.Index = 27;
            this.menuItem99.Text = "ZoomFactor";
            this.menuItem99.Click += new System.EventHandler(this.menuItem99_Click);
            // 
            // menuItem100
            // 
            this.menuItem100.Index = 7;
            this.menuItem100.Text = "恢复";
            this.menuItem100.Click += new System.EventHandler(this.menuItem100_Click);
            // 
            // menuItem101
            // 
            this.menuItem101.Index = 0;
            this.menuItem101.Text = "AddColumns";
            this.menuItem101.Click += new System.EventHandler(this.menuItem101_Click);
            // 
            // menuItem102
            // 
            this.menuItem102.Index = 1;
            this.menuItem102.Text = "AddCustomFunction";
            this.menuItem102.Click += new System.EventHandler(this.menuItem102_Click);
            // 
            // menuItem103
            // 
            this.menuItem103.Index = 2;
            this.menuItem103.Text = "AddCustomName (Expression)";
            this.menuItem103.Click += new System.EventHandler(this.menuItem103_Click);
            // 
            // menuItem104
            // 
            this.menuItem104.Index = 3;
            this.menuItem104.Text = "AddCustomName (String, Int32, Int32)";
            this.menuItem104.Click += new System.EventHandler(this.menuItem104_Click);
            // 
            // menuItem105
            // 
            this.menuItem105.Index = 4;
            this.menuItem105.Text = "AddRows";
            this.menuItem105.Click += new System.EventHandler(this.menuItem105_Click);
            // 
            // menuItem106
            // 
            this.menuItem106.Index = 5;
            this.menuItem106.Text = "AddRowToDataSource";
            this.menuItem106.Click += new System.EventHandler(this.menuItem106_Click);
            // 
            // menuItem107
            // 
            this.menuItem107.Index = 6;
            this.menuItem107.Text = "AddSelection";
            this.menuItem107.Click += new System.EventHandler(this.menuItem107_Click);
            // 
            // menuItem108
            // 
            this.menuItem108.Index = 7;
            this.menuItem108.Text = "AddSpanCell";
            this.menuItem108.Click += new System.EventHandler(this.menuItem108_Click);
            // 
            // menuItem109
            // 
            this.menuItem109.Index = 8;
            this.menuItem109.Text = "AddUnboundRows";
            this.menuItem109.Click += new System.EventHandler(this.menuItem109_Click);
            // 
            // menuItem110
            // 
            this.menuItem110.Index = 9;
            this.menuItem110.Text = "AutoSortColumn";
            this.menuItem110.Click += new System.EventHandler(this.menuItem110_Click);
            // 
            // menuItem111
            // 
            this.menuItem111.Index = 10;
            this.menuItem111.Text = "AutoSortColumn (Boolean)";
            this.menuItem111.Click += new System.EventHandler(this.menuItem111_Click);
            // 
            // menuItem112
            // 
            this.menuItem112.Index = 11;
            this.menuItem112.Text = "AutoSortColumn (Boolean, Boolean)";
            this.menuItem112.Click += new System.EventHandler(this.menuItem112_Click);
            // 
            // menuItem113
            // 
            this.menuItem113.Index = 12;
            this.menuItem113.Text = "BindDataColumn";
            this.menuItem113.Click += new System.EventHandler(this.menuItem113_Click);
            // 
            // menuItem114
            // 
            this.menuItem114.Index = 13;
            this.menuItem114.Text = "ClearRange";
            this.menuItem114.Click += new System.EventHandler(this.menuItem114_Click);
            // 
            // menuItem115
            // 
            this.menuItem115.Index = 14;
            this.menuItem115.Text = "ClearSelection";
            this.menuItem115.Click += new System.EventHandler(this.menuItem115_Click);
            // 
            // menuItem116
            // 
            this.menuItem116.Index = 15;
            this.menuItem116.Text = "ClipboardCopy/ClipboardPaste";
            this.menuItem116.Click += new System.EventHandler(this.menuItem116_Click);
            // 
            // menuItem117
            // 
            this.menuItem117.Index = 22;
            this.menuItem117.Text = "GetCellType";
            this.menuItem117.Click += new System.EventHandler(this.menuItem117_Click);
            // 
            // menuItem118
            // 
            this.menuItem118.Index = 23;
            this.menuItem118.Text = "GetChildSheets";
            this.menuItem118.Click += new System.EventHandler(this.menuItem118_Click);
            // 
            // menuItem119
            // 
            this.menuItem119.Index = 24;
            this.menuItem119.Text = "GetChildVisible";
            this.menuItem119.Click += new System.EventHandler(this.menuItem119_Click);
            // 
            // menuItem120
            // 
            this.menuItem120.Index = 25;
            this.menuItem120.Text = "GetColumnAllowAutoSort";
            this.menuItem120.Click += new System.EventHandler(this.menuItem120_Click);
            // 
            // menuItem121
            // 
            this.menuItem121.Index = 26;
            this.menuItem121.Text = "GetColumnLabel";
            this.menuItem121.Click += new System.EventHandler(this.menuItem121_Click);
            // 
            // menuItem122
            // 
            this.menuItem122.Index = 27;
            this.menuItem122.Text = "GetColumnMerge";
            this.menuItem122.Click += new System.EventHandler(this.menuItem122_Click);
            // 
            // menuItem123
            // 
            this.menuItem123.Index = 28;
            this.menuItem123.Text = "GetColumnShowSortIndicator";
            this.menuItem123.Click += new System.EventHandler(this.menuItem123_Click);
            // 
            // menuItem124
            // 
            this.menuItem124.Index = 29;
            this.menuItem124.Text = "GetColumnSizeable";
            this.menuItem124.Click += new System.EventHandler(this.menuItem124_Click);
            // 
            // menuItem125
            // 
            this.menuItem125.Index = 30;
            this.menuItem125.Text = "GetColumnVisible";
            this.menuItem125.Click += new System.EventHandler(this.menuItem125_Click);
            // 
            // menuItem126
            // 
            this.menuItem126.Index = 31;
            this.menuItem126.Text = "GetCustomFunction";
            this.menuItem126.Click += new System.EventHandler(this.menuItem126_Click);
            // 
            // menuItem127
            // 
            this.menuItem127.Index = 32;
            this.menuItem127.Text = "GetCustomFunctionEnumerator";
            this.menuItem127.Click += new System.EventHandler(this.menuItem127_Click);
            // 
            // menuItem128
            // 
            this.menuItem128.Index = 33;
            this.menuItem128.Text = "GetCustomName";
            this.menuItem128.Click += new System.EventHandler(this.menuItem128_Click);
            // 
            // menuItem129
            // 
            this.menuItem129.Index = 34;
            this.menuItem129.Text = "GetCustomName (String, Int32, Int32)";
            this.menuItem129.Click += new System.EventHandler(this.menuItem129_Click);
            // 
            // menuItem130
            // 
            this.menuItem130.Index = 35;
            this.menuItem130.Text = "GetCustomNameEnumerator";
            this.menuItem130.Click += new System.EventHandler(this.menuItem130_Click);
            // 
            // menuItem131
            // 
            this.menuItem131.Index = 41;
            this.menuItem131.Text = "GetArray/SetArray";
            this.menuItem131.Click += new System.EventHandler(this.menuItem131_Click);
            // 
            // menuItem132
            // 
            this.menuItem132.Index = 42;
            this.menuItem132.Text = "GetDataView";
            this.menuItem132.Click += new System.EventHandler(this.menuItem132_Click);
            // 
            // menuItem133
            // 
            this.menuItem133.Index = 43;
            this.menuItem133.Text = "GetEditor";
            this.menuItem133.Click += new System.EventHandler(this.menuItem133_Click);
            // 
            // menuItem134
            // 
            this.menuItem134.Index = 45;
            this.menuItem134.Text = "GetLastNonEmptyColumn/GetLastNonEmptyRow";
            this.menuItem134.Click += new System.EventHandler(this.menuItem134_Click);
            // 
            // menuItem135
            // 
            this.menuItem135.Index = 2;
            this.menuItem135.Text = "GetRenderer";
            this.menuItem135.Click += new System.EventHandler(this.menuItem135_Click);
            // 
            // menuItem136
            // 
            this.menuItem136.Index = 3;
            this.menuItem136.Text = "GetRootSheet";
            this.menuItem136.Click += new System.EventHandler(this.menuItem136_Click);
            // 
            // menuItem137
            // 
            this.menuItem137.Index = 4;
            this.menuItem137.Text = "GetRowExpandable";
            this.menuItem137.Click += new System.EventHandler(this.menuItem137_Click);
            // 
            // menuItem138
            // 
            this.menuItem138.Index = 5;
            this.menuItem138.Text = "GetRowLabel";
            this.menuItem138.Click += new System.EventHandler(this.menuItem138_Click);
            // 
            // menuItem139
            // 
            this.menuItem139.Index = 6;
            this.menuItem139.Text = "GetRowMerge";
            this.menuItem139.Click += new System.EventHandler(this.menuItem139_Click);
            // 
            // menuItem140
            // 
            this.menuItem140.Index = 7;
            this.menuItem140.Text = "GetRowSizeable";
            this.menuItem140.Click += new System.EventHandler(this.menuItem140_Click);
            // 
            // menuItem141
            // 
            this.menuItem141.Index = 8;
            this.menuItem141.Text = "GetRowVisible";
            this.menuItem141.Click += new System.EventHandler(this.menuItem141_Click);
            // 
            // menuItem142
            // 
            this.menuItem142.Index = 11;
            this.menuItem142.Text = "GetSelection";
            this.menuItem142.Click += new System.EventHandler(this.menuItem142_Click);
            // 
            // menuItem143
            // 
            this.menuItem143.Index = 12;
            this.menuItem143.Text = "GetSelections";
            this.menuItem143.Click += new System.EventHandler(this.menuItem143_Click);
            // 
            // menuItem144
            // 
            this.menuItem144.Index = 13;
            this.menuItem144.Text = "GetSpanCell";
            this.menuItem144.Click += new System.EventHandler(this.menuItem144_Click);
            // 
            // menuItem145
            // 
            this.menuItem145.Index = 15;
            this.menuItem145.Text = "GetText";
            this.menuItem145.Click += new System.EventHandler(this.menuItem145_Click);
            // 
            // menuItem146
            // 
            this.menuItem146.Index = 16;
            this.menuItem146.Text = "GetUnboundValue";
            this.menuItem146.Click += new System.EventHandler(this.menuItem146_Click);
            // 
            // menuItem147
            // 
            this.menuItem147.Index = 20;
            this.menuItem147.Text = "IsAnyCellInColumnSelected";
            this.menuItem147.Click += new System.EventHandler(this.menuItem147_Click);
            // 
            // menuItem148
            // 
            this.menuItem148.Index = 21;
            this.menuItem148.Text = "IsAnyCellInRowSelected";
            this.menuItem148.Click += new System.EventHandler(this.menuItem148_Click);
            // 
            // menuItem149
            // 
            this.menuItem149.Index = 22;
            this.menuItem149.Text = "IsColumnBound/IsRowBound";
            this.menuItem149.Click += new System.EventHandler(this.menuItem149_Click);
            // 
            // menuItem150
            // 
            this.menuItem150.Index = 23;
            this.menuItem150.Text = "IsRowExpanded";
            this.menuItem150.Click += new System.EventHandler(this.menuItem150_Click);
            // 
            // menuItem151
            // 
            this.menuItem151.Index = 24;
            this.menuItem151.Text = "IsSelected";
            this.menuItem151.Click += new System.EventHandler(this.menuItem151_Click);
            // 
            // menuItem152
            // 
            this.menuItem152.Index = 33;
            this.menuItem152.Text = "OpenSpreadFile";
            this.menuItem152.Click += new System.EventHandler(this.menuItem152_Click);
            // 
            // menuItem154
            // 
            this.menuItem154.Index = 0;
            this.menuItem154.Text = "RaiseCellChanged";
            this.menuItem154.Click += new System.EventHandler(this.menuItem154_Click);
            // 
            // menuItem155
            // 
            this.menuItem155.Index = 1;
            this.menuItem155.Text = "RaiseCellChanged (范围)";
            this.menuItem155.Click += new System.EventHandler(this.menuItem155_Click);
            // 
            // menuItem156
            // 
            this.menuItem156.Index = 2;
            this.menuItem156.Text = "RaisePropertyChanged";
            this.menuItem156.Click += new System.EventHandler(this.menuItem156_Click);
            // 
            // menuItem157
            // 
            this.menuItem157.Index = 5;
            this.menuItem157.Text = "RemoveColumns/RemoveRows";
            this.menuItem157.Click += new System.EventHandler(this.menuItem157_Click);
            // 
            // menuItem158
            // 
            this.menuItem158.Index = 6;
            this.menuItem158.Text = "RemoveCustomFunction";
            this.menuItem158.Click += new System.EventHandler(this.menuItem158_Click);
            // 
            // menuItem159
            // 
            this.menuItem159.Index = 7;
            this.menuItem159.Text = "RemoveCustomName";
            this.menuItem159.Click += new System.EventHandler(this.menuItem159_Click);
            // 
            // menuItem160
            // 
            this.menuItem160.Index = 8;
            this.menuItem160.Text = "RemoveSelection/RemoveSpanCell";
            this.menuItem160.Click += new System.EventHandler(this.menuItem160_Click);
            // 
            // menuItem161
            // 
            this.menuItem161.Index = 9;
            this.menuItem161.Text = "-";
            this.menuItem161.Click += new System.EventHandler(this.menuItem161_Click);
            // 
            // menuItem162
            // 
            this.menuItem162.Index = 18;
            this.menuItem162.Text = "SetActiveCell";
            this.menuItem162.Click += new System.EventHandler(this.menuItem162_Click);
            // 
            // menuItem163
            // 
            this.menuItem163.Index = 19;
            this.menuItem163.Text = "SetClipSpecial";
            this.menuItem163.Click += new System.EventHandler(this.menuItem163_Click);
            // 
            // menuItem164
            // 
            this.menuItem164.Index = 20;
            this.menuItem164.Text = "SetColumnAllowAutoSort";
            this.menuItem164.Click += new System.EventHandler(this.menuItem164_Click);
            // 
            // menuItem165
            // 
            this.menuItem165.Index = 21;
            this.menuItem165.Text = "SetColumnAllowAutoSort (范围)";
            this.menuItem165.Click += new System.EventHandler(this.menuItem165_Click);
            // 
            // menuItem166
            // 
            this.menuItem166.Index = 22;
            this.menuItem166.Text = "SetColumnPageBreak";
            this.menuItem166.Click += new System.EventHandler(this.menuItem166_Click);
            // 
            // menuItem167
            // 
            this.menuItem167.Index = 23;
            this.menuItem167.Text = "SetColumnShowSortIndicator";
            this.menuItem167.Click += new System.EventHandler(this.menuItem167_Click);
            // 
            // menuItem168
            // 
            this.menuItem168.Index = 24;
            this.menuItem168.Text = "SetColumnShowSortIndicator (范围)";
            this.menuItem168.Click += new System.EventHandler(this.menuItem168_Click);
            // 
            // menuItem169
            // 
            this.menuItem169.Index = 25;
            this.menuItem169.Text = "SetMultipleColumnWidths";
            this.menuItem169.Click += new System.EventHandler(this.menuItem169_Click);
            // 
            // menuItem170
            // 
            this.menuItem170.Index = 26;
            this.menuItem170.Text = "SetMultipleRowHeights";
            this.menuItem170.Click += new System.EventHandler(this.menuItem170_Click);
            // 
            // menuItem171
            // 
            this.menuItem171.Index = 27;
            this.menuItem171.Text = "SetRowPageBreak";
            this.menuItem171.Click += new System.EventHandler(this.menuItem171_Click);
            // 
            // menuItem172
            // 
            this.menuItem172.Index = 28;
            this.menuItem172.Text = "SetTag";
            this.menuItem172.Click += new System.EventHandler(this.menuItem172_Click);
            // 
            // menuItem173
            // 
            this.menuItem173.Index = 1;
            this.menuItem173.Text = "ActiveCell";
            this.menuItem173.Click += new System.EventHandler(this.menuItem173_Click);
            // 
            // menuItem174
            // 
            this.menuItem174.Index = 2;
            this.menuItem174.Text = "ActiveColumnIndex/ActiveRowIndex";
            this.menuItem174.Click += new System.EventHandler(this.menuItem174_Click);
            // 
            // menuItem175
            // 
            this.menuItem175.Index = 6;
            this.menuItem175.Text = "AutoGenerateColumns";
            this.menuItem175.Click += new System.EventHandler(this.menuItem175_Click);
            // 
            // menuItem176
            // 
            this.menuItem176.Index = 7;
            this.menuItem176.Text = "AutoSortColumns";
            this.menuItem176.Click += new System.EventHandler(this.menuItem176_Click);
            // 
            // menuItem177
            // 
            this.menuItem177.Index = 8;
            this.menuItem177.Text = "AutoSortColumns (Boolean)";
            this.menuItem177.Click += new System.EventHandler(this.menuItem177_Click);
            // 
            // menuItem178
            // 
            this.menuItem178.Index = 9;
            this.menuItem178.Text = "AutoSortColumns (Boolean, Boolean)";
            this.menuItem178.Click += new System.EventHandler(this.menuItem178_Click);
            // 
            // menuItem179
            // 
            this.menuItem179.Index = 29;
            this.menuItem179.Text = "SaveAutoSortColumns";
            this.menuItem179.Click += new System.EventHandler(this.menuItem179_Click);
            // 
            // menuItem180
            // 
            this.menuItem180.Index = 12;
            this.menuItem180.Text = "ColumnAutoSorted";
            this.menuItem180.Click += new System.EventHandler(this.menuItem180_Click);
            // 
            // menuItem181
            // 
            this.menuItem181.Index = 16;
            this.menuItem181.Text = "ColumnHeaderAutoSortIndex";
            this.menuItem181.Click += new System.EventHandler(this.menuItem181_Click);
            // 
            // menuItem182
            // 
            this.menuItem182.Index = 17;
            this.menuItem182.Text = "ColumnHeaderHorizontalGridLine/ColumnHeaderVerticalGridLine";
            this.menuItem182.Click += new System.EventHandler(this.menuItem182_Click);
            // 
            // menuItem183
            // 
            this.menuItem183.Index = 0;
            this.menuItem183.Text = "FrozenColumnCount/FrozenRowCount";
            this.menuItem183.Click += new System.EventHandler(this.menuItem183_Click);
            // 
            // menuItem184
            // 
            this.menuItem184.Index = 25;
            this.menuItem184.Text = "IsBlockSelected";
            this.menuItem184.Click += new System.EventHandler(this.menuItem184_Click);
            // 
            // menuItem185
            // 
            this.menuItem185.Index = 8;
            this.menuItem185.Text = "NonEmptyColumnCount/NonEmptyRowCount";
            this.menuItem185.Click += new System.EventHandler(this.menuItem185_Click);
            // 
            // menuItem186
            // 
            this.menuItem186.Index = 0;
            this.menuItem186.Text = "ParentRelationName/ParentRowIndex";
            this.menuItem186.Click += new System.EventHandler(this.menuItem186_Click);
            // 
            // menuItem187
            // 
            this.menuItem187.Index = 1;
            this.menuItem187.Text = "ChildViewCreated";
            this.menuItem187.Click += new System.EventHandler(this.menuItem187_Click);
            // 
            // menuItem188
            // 
            this.menuItem188.Index = 15;
            this.menuItem188.Text = "RowHeaderHorizontalGridLine/RowHeaderVerticalGridLine";
            this.menuItem188.Click += new System.EventHandler(this.menuItem188_Click);
            // 
            // menuItem189
            // 
            this.menuItem189.Index = 19;
            this.menuItem189.Text = "SelectionPolicy";
            this.menuItem189.Click += new System.EventHandler(this.menuItem189_Click);
            // 
            // menuItem190
            // 
            this.menuItem190.Index = 20;
            this.menuItem190.Text = "SelectionUnit";
            this.menuItem190.Click += new System.EventHandler(this.menuItem190_Click);
            // 
            // menuItem191
            // 
            this.menuItem191.Index = 23;
            this.menuItem191.Text = "SheetCornerHorizontalGridLine/SheetCornerVerticalGridLine";
            this.menuItem191.Click += new System.EventHandler(this.menuItem191_Click);
            // 
            // menuItem192
            // 
            this.menuItem192.Index = 38;
            this.menuItem192.Text = "ClipboardCut/ClipboardPaste";
            this.menuItem192.Click += new System.EventHandler(this.menuItem192_Click);
            // 
            // SViewForm
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.ClientSize = new System.Drawing.Size(784, 393);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.listBox1);
            this.Controls.Add(this.fpSpread1);
            this.Menu = this.mainMenu1;
            this.Name = "Form1";
            this.Text = "C# - SheetView";
            this.Load += new System.EventHandler(this.Form1_Load);
            ((System.ComponentModel.ISupportInitialize)(this.fpSpread1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.sheetView1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        /// <summary>The sample database: Patients2000.mdb in the folder the registry names (else in the current folder).</summary>
        private string GetDBPath()
        {
            Microsoft.Win32.RegistryKey key = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("FarPoint.Win.Spread\\Common");
            string path = key != null ? (string)key.GetValue("v52005") : "";
            key?.Close();
            return path + "Patients2000.mdb";
        }

        private FarPoint.Win.Spread.FpSpread fpSpread1;
        private FarPoint.Win.Spread.SheetView sheetView1;
        private System.Windows.Forms.ListBox listBox1;
        private System.Windows.Forms.Label label1;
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
        private System.Windows.Forms.MenuItem menuItem15;
        private System.Windows.Forms.MenuItem menuItem16;
        private System.Windows.Forms.MenuItem menuItem17;
        private System.Windows.Forms.MenuItem menuItem18;
        private System.Windows.Forms.MenuItem menuItem19;
        private System.Windows.Forms.MenuItem menuItem20;
        private System.Windows.Forms.MenuItem menuItem21;
        private System.Windows.Forms.MenuItem menuItem22;
        private System.Windows.Forms.MenuItem menuItem23;
        private System.Windows.Forms.MenuItem menuItem24;
        private System.Windows.Forms.MenuItem menuItem25;
        private System.Windows.Forms.MenuItem menuItem26;
        private System.Windows.Forms.MenuItem menuItem27;
        private System.Windows.Forms.MenuItem menuItem28;
        private System.Windows.Forms.MenuItem menuItem29;
        private System.Windows.Forms.MenuItem menuItem30;
        private System.Windows.Forms.MenuItem menuItem31;
        private System.Windows.Forms.MenuItem menuItem32;
        private System.Windows.Forms.MenuItem menuItem33;
        private System.Windows.Forms.MenuItem menuItem34;
        private System.Windows.Forms.MenuItem menuItem35;
        private System.Windows.Forms.MenuItem menuItem36;
        private System.Windows.Forms.MenuItem menuItem37;
        private System.Windows.Forms.MenuItem menuItem38;
        private System.Windows.Forms.MenuItem menuItem39;
        private System.Windows.Forms.MenuItem menuItem40;
        private System.Windows.Forms.MenuItem menuItem41;
        private System.Windows.Forms.MenuItem menuItem42;
        private System.Windows.Forms.MenuItem menuItem43;
        private System.Windows.Forms.MenuItem menuItem44;
        private System.Windows.Forms.MenuItem menuItem45;
        private System.Windows.Forms.MenuItem menuItem46;
        private System.Windows.Forms.MenuItem menuItem47;
        private System.Windows.Forms.MenuItem menuItem48;
        private System.Windows.Forms.MenuItem menuItem49;
        private System.Windows.Forms.MenuItem menuItem50;
        private System.Windows.Forms.MenuItem menuItem51;
        private System.Windows.Forms.MenuItem menuItem52;
        private System.Windows.Forms.MenuItem menuItem53;
        private System.Windows.Forms.MenuItem menuItem54;
        private System.Windows.Forms.MenuItem menuItem55;
        private System.Windows.Forms.MenuItem menuItem56;
        private System.Windows.Forms.MenuItem menuItem57;
        private System.Windows.Forms.MenuItem menuItem58;
        private System.Windows.Forms.MenuItem menuItem59;
        private System.Windows.Forms.MenuItem menuItem60;
        private System.Windows.Forms.MenuItem menuItem61;
        private System.Windows.Forms.MenuItem menuItem62;
        private System.Windows.Forms.MenuItem menuItem63;
        private System.Windows.Forms.MenuItem menuItem64;
        private System.Windows.Forms.MenuItem menuItem65;
        private System.Windows.Forms.MenuItem menuItem66;
        private System.Windows.Forms.MenuItem menuItem67;
        private System.Windows.Forms.MenuItem menuItem68;
        private System.Windows.Forms.MenuItem menuItem69;
        private System.Windows.Forms.MenuItem menuItem70;
        private System.Windows.Forms.MenuItem menuItem71;
        private System.Windows.Forms.MenuItem menuItem72;
        private System.Windows.Forms.MenuItem menuItem73;
        private System.Windows.Forms.MenuItem menuItem74;
        private System.Windows.Forms.MenuItem menuItem75;
        private System.Windows.Forms.MenuItem menuItem76;
        private System.Windows.Forms.MenuItem menuItem77;
        private System.Windows.Forms.MenuItem menuItem78;
        private System.Windows.Forms.MenuItem menuItem79;
        private System.Windows.Forms.MenuItem menuItem80;
        private System.Windows.Forms.MenuItem menuItem81;
        private System.Windows.Forms.MenuItem menuItem82;
        private System.Windows.Forms.MenuItem menuItem83;
        private System.Windows.Forms.MenuItem menuItem84;
        private System.Windows.Forms.MenuItem menuItem85;
        private System.Windows.Forms.MenuItem menuItem86;
        private System.Windows.Forms.MenuItem menuItem87;
        private System.Windows.Forms.MenuItem menuItem88;
        private System.Windows.Forms.MenuItem menuItem89;
        private System.Windows.Forms.MenuItem menuItem90;
        private System.Windows.Forms.MenuItem menuItem91;
        private System.Windows.Forms.MenuItem menuItem92;
        private System.Windows.Forms.MenuItem menuItem93;
        private System.Windows.Forms.MenuItem menuItem94;
        private System.Windows.Forms.MenuItem menuItem95;
        private System.Windows.Forms.MenuItem menuItem96;
        private System.Windows.Forms.MenuItem menuItem97;
        private System.Windows.Forms.MenuItem menuItem98;
        private System.Windows.Forms.MenuItem menuItem99;
        private System.Windows.Forms.MenuItem menuItem100;
        private System.Windows.Forms.MenuItem menuItem101;
        private System.Windows.Forms.MenuItem menuItem102;
        private System.Windows.Forms.MenuItem menuItem103;
        private System.Windows.Forms.MenuItem menuItem104;
        private System.Windows.Forms.MenuItem menuItem105;
        private System.Windows.Forms.MenuItem menuItem106;
        private System.Windows.Forms.MenuItem menuItem107;
        private System.Windows.Forms.MenuItem menuItem108;
        private System.Windows.Forms.MenuItem menuItem109;
        private System.Windows.Forms.MenuItem menuItem110;
        private System.Windows.Forms.MenuItem menuItem111;
        private System.Windows.Forms.MenuItem menuItem112;
        private System.Windows.Forms.MenuItem menuItem113;
        private System.Windows.Forms.MenuItem menuItem114;
        private System.Windows.Forms.MenuItem menuItem115;
        private System.Windows.Forms.MenuItem menuItem116;
        private System.Windows.Forms.MenuItem menuItem117;
        private System.Windows.Forms.MenuItem menuItem118;
        private System.Windows.Forms.MenuItem menuItem119;
        private System.Windows.Forms.MenuItem menuItem120;
        private System.Windows.Forms.MenuItem menuItem121;
        private System.Windows.Forms.MenuItem menuItem122;
        private System.Windows.Forms.MenuItem menuItem123;
        private System.Windows.Forms.MenuItem menuItem124;
        private System.Windows.Forms.MenuItem menuItem125;
        private System.Windows.Forms.MenuItem menuItem126;
        private System.Windows.Forms.MenuItem menuItem127;
        private System.Windows.Forms.MenuItem menuItem128;
        private System.Windows.Forms.MenuItem menuItem129;
        private System.Windows.Forms.MenuItem menuItem130;
        private System.Windows.Forms.MenuItem menuItem131;
        private System.Windows.Forms.MenuItem menuItem132;
        private System.Windows.Forms.MenuItem menuItem133;
        private System.Windows.Forms.MenuItem menuItem134;
        private System.Windows.Forms.MenuItem menuItem135;
        private System.Windows.Forms.MenuItem menuItem136;
        private System.Windows.Forms.MenuItem menuItem137;
        private System.Windows.Forms.MenuItem menuItem138;
        private System.Windows.Forms.MenuItem menuItem139;
        private System.Windows.Forms.MenuItem menuItem140;
        private System.Windows.Forms.MenuItem menuItem141;
        private System.Windows.Forms.MenuItem menuItem142;
        private System.Windows.Forms.MenuItem menuItem143;
        private System.Windows.Forms.MenuItem menuItem144;
        private System.Windows.Forms.MenuItem menuItem145;
        private System.Windows.Forms.MenuItem menuItem146;
        private System.Windows.Forms.MenuItem menuItem147;
        private System.Windows.Forms.MenuItem menuItem148;
        private System.Windows.Forms.MenuItem menuItem149;
        private System.Windows.Forms.MenuItem menuItem150;
        private System.Windows.Forms.MenuItem menuItem151;
        private System.Windows.Forms.MenuItem menuItem152;
        private System.Windows.Forms.MenuItem menuItem153;
        private System.Windows.Forms.MenuItem menuItem154;
        private System.Windows.Forms.MenuItem menuItem155;
        private System.Windows.Forms.MenuItem menuItem156;
        private System.Windows.Forms.MenuItem menuItem157;
        private System.Windows.Forms.MenuItem menuItem158;
        private System.Windows.Forms.MenuItem menuItem159;
        private System.Windows.Forms.MenuItem menuItem160;
        private System.Windows.Forms.MenuItem menuItem161;
        private System.Windows.Forms.MenuItem menuItem162;
        private System.Windows.Forms.MenuItem menuItem163;
        private System.Windows.Forms.MenuItem menuItem164;
        private System.Windows.Forms.MenuItem menuItem165;
        private System.Windows.Forms.MenuItem menuItem166;
        private System.Windows.Forms.MenuItem menuItem167;
        private System.Windows.Forms.MenuItem menuItem168;
        private System.Windows.Forms.MenuItem menuItem169;
        private System.Windows.Forms.MenuItem menuItem170;
        private System.Windows.Forms.MenuItem menuItem171;
        private System.Windows.Forms.MenuItem menuItem172;
        private System.Windows.Forms.MenuItem menuItem173;
        private System.Windows.Forms.MenuItem menuItem174;
        private System.Windows.Forms.MenuItem menuItem175;
        private System.Windows.Forms.MenuItem menuItem176;
        private System.Windows.Forms.MenuItem menuItem177;
        private System.Windows.Forms.MenuItem menuItem178;
        private System.Windows.Forms.MenuItem menuItem179;
        private System.Windows.Forms.MenuItem menuItem180;
        private System.Windows.Forms.MenuItem menuItem181;
        private System.Windows.Forms.MenuItem menuItem182;
        private System.Windows.Forms.MenuItem menuItem183;
        private System.Windows.Forms.MenuItem menuItem184;
        private System.Windows.Forms.MenuItem menuItem185;
        private System.Windows.Forms.MenuItem menuItem186;
        private System.Windows.Forms.MenuItem menuItem187;
        private System.Windows.Forms.MenuItem menuItem188;
        private System.Windows.Forms.MenuItem menuItem189;
        private System.Windows.Forms.MenuItem menuItem190;
        private System.Windows.Forms.MenuItem menuItem191;
        private System.Windows.Forms.MenuItem menuItem192;
    }
}
