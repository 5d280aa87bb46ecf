/*
 * Builds an in-memory DataSet of artists, their CDs and each CD's tracks, linked by two
 * DataRelations. It binds the artists table to a FarPoint spreadsheet, so CDs and tracks can
 * appear as child sheets under their parent rows. The constructor creates the controls, fills the
 * DataSet and binds it, and the Load handler then styles the top sheet and registers it in
 * svCollection. Each child sheet the control creates is styled from the top sheet's colors and
 * added to that same list. A track bar sets the alpha of every registered sheet's background
 * colors, and a check box shows or hides an image behind the grid that those translucent colors
 * let through.
 */
namespace HierarchyCS {
    using System;
    using System.Drawing;
    using System.ComponentModel;
    using System.Data;
    using System.Windows.Forms;
    using System.Resources;
    using System.Collections;
    using FarPoint.Win.Spread;
    using FarPoint.Win.Spread.Model;
    using FarPoint.Win.Spread.CellType;

    /// <summary>
    /// Summary description for frmHierarchy.
    /// </summary>
    public class frmHierarchy : System.Windows.Forms.Form
    {
        private System.Windows.Forms.GroupBox groupBox1;
        /// <summary>
        /// Slider whose value, 1 to 255 once Load has run, becomes the alpha component of every
        /// registered sheet's background colors.
        /// </summary>
        private System.Windows.Forms.TrackBar tbrOpacity;
        /// <summary>
        /// Shows or hides the control's background image; checking it also reapplies the current
        /// slider alpha to every registered sheet.
        /// </summary>
        private System.Windows.Forms.CheckBox chkImage;
        /// <summary>
        /// Hidden holder of the background image resource; only its Image property is read.
        /// </summary>
        private System.Windows.Forms.PictureBox pictureBox1;
        /// <summary>
        /// Disposed in Dispose only when it is not null.
        /// </summary>
        private System.ComponentModel.Container components = null;
        /// <summary>
        /// Created by CreateDataSet, which must run before the constructor binds it to the sheet.
        /// </summary>
        private System.Data.DataSet myDataSet;
        /// <summary>
        /// The SheetView objects whose colors the slider and check box adjust: the top sheet, added
        /// in Load, then each child sheet as it is created. The capacity of 10 is only an initial
        /// size, since the ArrayList grows past it. Nothing shown removes items.
        /// </summary>
        private ArrayList svCollection = new ArrayList(10);
        private FarPoint.Win.Spread.FpSpread fpSpread1;
        private FarPoint.Win.Spread.SheetView sheetView1;
        private FarPoint.Win.Spread.SheetView sv = new SheetView(); 
	
        /// <summary>
        /// Order matters here: the controls must exist before the sheet's data model is read, and
        /// the DataSet must be filled before it is bound.
        /// </summary>
        public frmHierarchy()
        {
            InitializeComponent();
        
            // Fills myDataSet with the three tables and their relations; the binding below reads
            // it, so this call must come first.
            CreateDataSet();

            // Shape the spreadsheet based on the data source in the dataset
            DefaultSheetDataModel data = 
                (DefaultSheetDataModel)this.fpSpread1.ActiveSheet.Models.Data;

            // Setting AllowNew to false on each table's default view stops those views from
            // accepting added rows.
            foreach (DataTable table in myDataSet.Tables)
            {
                table.DefaultView.AllowNew = false;
            }

            // bind the master table
            data.DataMember = "artists";
            // The data model shows the artists table at the top level; the relations in the
            // DataSet supply the child levels below each artist row.
            data.DataSource = myDataSet;
           			
            // Also turns off new rows on the view that the active sheet itself returns, in
            // addition to the tables' default views.
            this.fpSpread1.ActiveSheet.GetDataView(false).AllowNew = false;
        }
	/// <summary>
	/// Create sample data
	/// </summary>
	private void CreateDataSet()
	{
	    // Creates a fresh DataSet on each call; the constructor calls this once.
	    myDataSet = new DataSet();
	    // Constraints are not enforced in this DataSet, so the relations added at the end do not
	    // validate the rows for unique or matching keys.
	    myDataSet.EnforceConstraints = false;

	    // create the parent artists table
	    DataTable artists = myDataSet.Tables.Add("artists");
	    // Five artists with consecutive ids 0 to 4; id is the parent key of the cds relation.
	    artists.Columns.AddRange(new DataColumn[] {
						new DataColumn("Artist", typeof (string)),
						new DataColumn("Website", typeof (string)),
						new DataColumn("id", typeof (int))});
	    // add parent table data
	    artists.Rows.Add(new object[] {"Aerosmith", "http://www.aerosmith.com/detect.html", 0});
	    artists.Rows.Add(new object[] {"Foreigner", "http://www.foreigneronline.com/", 1});
	    artists.Rows.Add(new object[] {"Jimi Hendrix", "http://www.jimi-hendrix.com/", 2});
	    artists.Rows.Add(new object[] {"Pink Floyd", "http://www.pinkfloyd.com", 3});
	    artists.Rows.Add(new object[] {"The Who", "http://www.thewho.net/", 4});

	    // create the cds table
	    DataTable cds = myDataSet.Tables.Add("cds");
	    // Three CDs per artist, each tied to its artist by ArtistID. CD Title is also the parent
	    // key of the songs relation, and the titles are distinct across all 15 rows. Year is
	    // stored as text, not as a number.
	    cds.Columns.AddRange(new DataColumn[] {
						  new DataColumn("CD Title", typeof (string)),
						  new DataColumn("Label", typeof (string)),
						  new DataColumn("Year", typeof (string)),
						  new DataColumn("ArtistID", typeof (int))});
	    // add data for aerosmith
	    cds.Rows.Add(new object[] {"Aerosmith", "Columbia", "1973", 0});
	    cds.Rows.Add(new object[] {"Get Your Wings", "Columbia", "1974", 0});
	    cds.Rows.Add(new object[] {"Toys In The Attic", "Columbia", "1975", 0});
	    // add data for Foreigner
	    cds.Rows.Add(new object[] {"Foreigner", "Atlantic", "1977", 1});
	    cds.Rows.Add(new object[] {"Double Vision", "Atlantic", "1978", 1});
	    cds.Rows.Add(new object[] {"Head Games", "Atlantic", "1979", 1});
	    // add data for Jimi Hendrix
	    cds.Rows.Add(new object[] {"Are You Experienced", "MCA", "1967", 2});
	    cds.Rows.Add(new object[] {"Axis: Bold As Love", "MCA", "1968", 2});
	    cds.Rows.Add(new object[] {"Electic Ladyland", "MCA", "1968", 2});
	    // add data for Pink Floyd
	    cds.Rows.Add(new object[] {"Piper At The Gates Of Dawn", "EMI", "1967", 3});
	    cds.Rows.Add(new object[] {"A Saucerful Of Secrets", "EMI", "1968", 3});
	    cds.Rows.Add(new object[] {"Ummagumma", "EMI", "1969", 3});
	    // add data for The Who
	    cds.Rows.Add(new object[] {"The Who Sings My Generation", "Decca", "1966", 4});
	    cds.Rows.Add(new object[] {"Happy Jack", "Decca", "1967", 4});
	    cds.Rows.Add(new object[] {"The Who Sell Out", "Decca", "1967", 4});
            // create the songs table
            DataTable songs = myDataSet.Tables.Add("Songs");
            // Each track row points at its CD by title only; ArtistID is stored here but neither
            // relation uses it.
            songs.Columns.AddRange(new DataColumn[] {
            new DataColumn("Track", typeof (string)),
            new DataColumn("CD Title", typeof (string)),
            new DataColumn("ArtistID", typeof (int))});
            // add data for aerosmith
            songs.Rows.Add(new object[] {"Make It", "Aerosmith", 0});
            // A track attaches to the CD whose title equals its CD Title string, so the spelling
            // and spacing must match the cds rows for the track to appear under that CD.
            songs.Rows.Add(new object[] {"Somebody", "Aerosmith", 0});
            songs.Rows.Add(new object[] {"Dream On", "Aerosmith", 0});
            songs.Rows.Add(new object[] {"One Way Street", "Aerosmith", 0});
            songs.Rows.Add(new object[] {"Mama Kin", "Aerosmith", 0});
            songs.Rows.Add(new object[] {"Write Me", "Aerosmith", 0});
            songs.Rows.Add(new object[] {"Movin' Out", "Aerosmith", 0});
            songs.Rows.Add(new object[] {"Walkin' The Dog", "Aerosmith", 0});
            songs.Rows.Add(new object[] {"Same Old Song And Dance", "Get Your Wings", 0});
            songs.Rows.Add(new object[] {"Lord Of The Thighs", "Get Your Wings", 0});
            songs.Rows.Add(new object[] {"Spaced", "Get Your Wings", 0});
            songs.Rows.Add(new object[] {"Woman Of The World", "Get Your Wings", 0});
            songs.Rows.Add(new object[] {"S.O.S. (Too Bad)", "Get Your Wings", 0});
            songs.Rows.Add(new object[] {"Train Kept A Rollin'", "Get Your Wings", 0});
            songs.Rows.Add(new object[] {"Seasons Of Wither", "Get Your Wings", 0});
            songs.Rows.Add(new object[] {"Pandora's Box", "Get Your Wings", 0});
            songs.Rows.Add(new object[] {"Toys In The Attic ", "Toys In The Attic", 0});
            songs.Rows.Add(new object[] {"Uncle Salty", "Toys In The Attic", 0});
            songs.Rows.Add(new object[] {"Adam's Apple", "Toys In The Attic", 0});
            songs.Rows.Add(new object[] {"Walk This Way", "Toys In The Attic", 0});
            songs.Rows.Add(new object[] {"Big Ten Inch Record", "Toys In The Attic", 0});
            songs.Rows.Add(new object[] {"Sweet Emotion", "Toys In The Attic", 0});
            songs.Rows.Add(new object[] {"No More No More", "Toys In The Attic", 0});
            songs.Rows.Add(new object[] {"Round And Round", "Toys In The Attic", 0});
            songs.Rows.Add(new object[] {"You See Me Crying", "Toys In The Attic", 0});
            // add data for foreigner
            songs.Rows.Add(new object[] {"Feels Like The First Time", "Foreigner", 1});
            songs.Rows.Add(new object[] {"Cold As Ice", "Foreigner", 1});
            songs.Rows.Add(new object[] {"Starrider", "Foreigner", 1});
            songs.Rows.Add(new object[] {"Headknocker", "Foreigner", 1});
            songs.Rows.Add(new object[] {"The Damage Is Done", "Foreigner", 1});
            songs.Rows.Add(new object[] {"Long, Long Way From Home", "Foreigner", 1});
            songs.Rows.Add(new object[] {"Woman Oh Woman", "Foreigner", 1});
            songs.Rows.Add(new object[] {"At War With The World", "Foreigner", 1});
            songs.Rows.Add(new object[] {"Fool For You Anyway", "Foreigner", 1});
            songs.Rows.Add(new object[] {"I Need You", "Foreigner", 1});
            songs.Rows.Add(new object[] {"Hot Blooded", "Double Vision", 1});
            songs.Rows.Add(new object[] {"Blue Morning, Blue Day", "Double Vision", 1});
            songs.Rows.Add(new object[] {"You're All I Am", "Double Vision", 1});
            songs.Rows.Add(new object[] {"Back Where You Belong", "Double Vision", 1});
            songs.Rows.Add(new object[] {"Love Has Taken Its Toll", "Double Vision", 1});
            songs.Rows.Add(new object[] {"Double Vision", "Double Vision", 1});
            songs.Rows.Add(new object[] {"Tramontane", "Double Vision", 1});
            songs.Rows.Add(new object[] {"I Have Waited So Long", "Double Vision", 1});
            songs.Rows.Add(new object[] {"Lonely Children", "Double Vision", 1});
            songs.Rows.Add(new object[] {"Spellbinder", "Double Vision", 1});
            songs.Rows.Add(new object[] {"Dirty White Boy", "Head Games", 1});
            songs.Rows.Add(new object[] {"Love On The Telephone", "Head Games", 1});
            songs.Rows.Add(new object[] {"Woman", "Head Games", 1});
            songs.Rows.Add(new object[] {"I'll Get Even With You", "Head Games", 1});
            songs.Rows.Add(new object[] {"Seventeen", "Head Games", 1});
            songs.Rows.Add(new object[] {"Head Games", "Head Games", 1});
            songs.Rows.Add(new object[] {"The Modern Day", "Head Games", 1});
            songs.Rows.Add(new object[] {"Blinded By Science", "Head Games", 1});
            songs.Rows.Add(new object[] {"Do What You Like", "Head Games", 1});
            songs.Rows.Add(new object[] {"Rev On The Red Line", "Head Games", 1});
            // add data for jimi hendrix
            songs.Rows.Add(new object[] {"Purple Haze", "Are You Experienced", 2});
            songs.Rows.Add(new object[] {"Manic Depression", "Are You Experienced", 2});
            songs.Rows.Add(new object[] {"Hey Joe", "Are You Experienced", 2});
            songs.Rows.Add(new object[] {"Love Or Confusion", "Are You Experienced", 2});
            songs.Rows.Add(new object[] {"May This Be Love", "Are You Experienced", 2});
            songs.Rows.Add(new object[] {"I Don't Live Today", "Are You Experienced", 2});
            songs.Rows.Add(new object[] {"The Wind Cries Mary", "Are You Experienced", 2});
            songs.Rows.Add(new object[] {"Third Stone From The Sun", "Are You Experienced", 2});
            songs.Rows.Add(new object[] {"Foxey Lady", "Are You Experienced", 2});
            songs.Rows.Add(new object[] {"Are You Experienced?", "Are You Experienced", 2});
            songs.Rows.Add(new object[] {"EXP", "Axis: Bold As Love", 2});
            songs.Rows.Add(new object[] {"Up From The Skies", "Axis: Bold As Love", 2});
            songs.Rows.Add(new object[] {"Spanish Castle Magic", "Axis: Bold As Love", 2});
            songs.Rows.Add(new object[] {"Wait Until Tomorrow", "Axis: Bold As Love", 2});
            songs.Rows.Add(new object[] {"Ain't No Telling", "Axis: Bold As Love", 2});
            songs.Rows.Add(new object[] {"Little Wing", "Axis: Bold As Love", 2});
            songs.Rows.Add(new object[] {"If 6 Was Nine", "Axis: Bold As Love", 2});
            songs.Rows.Add(new object[] {"You Got Me Floatin'", "Axis: Bold As Love", 2});
            songs.Rows.Add(new object[] {"Castles Made Of Sand", "Axis: Bold As Love", 2});
            songs.Rows.Add(new object[] {"She's So Fine", "Axis: Bold As Love", 2});
            songs.Rows.Add(new object[] {"One Rainy Wish", "Axis: Bold As Love", 2});
            songs.Rows.Add(new object[] {"Little Miss Lover", "Axis: Bold As Love", 2});
            songs.Rows.Add(new object[] {"Bold As Love", "Axis: Bold As Love", 2});
            songs.Rows.Add(new object[] {"...And The Gods Made Love", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"Have You Ever Been (To Electric Ladyland)", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"Crosstown Traffic", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"Voodoo Chile", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"Little Miss Strange", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"Long Hot Summer Night", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"Come On", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"Gypsy Eyes", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"Burning Of The Midnight Lamp", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"Rainy Day, Dream Away", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"1983...(A Merman I Should Turn To Be)", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"Moon Turn The Tides... Gently, Gently Away", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"Still Raining, Still Dreaming", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"House Burning Down", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"All Along The Watchtower", "Electic Ladyland", 2});
            songs.Rows.Add(new object[] {"Voodoo Child (Slight Return}", "Electic Ladyland", 2});
            // add data for pink floyd
            songs.Rows.Add(new object[] {"Astronomy Domine", "Piper At The Gates Of Dawn", 3});
            songs.Rows.Add(new object[] {"Lucifer Sam", "Piper At The Gates Of Dawn", 3});
            songs.Rows.Add(new object[] {"Matilda Mother", "Piper At The Gates Of Dawn", 3});
            songs.Rows.Add(new object[] {"Flaming", "Piper At The Gates Of Dawn", 3});
            songs.Rows.Add(new object[] {"Pow R. Toc H.", "Piper At The Gates Of Dawn", 3});
            songs.Rows.Add(new object[] {"Take Up Thy Stethoscope And Walk", "Piper At The Gates Of Dawn", 3});
            songs.Rows.Add(new object[] {"Interstellar Overdrive", "Piper At The Gates Of Dawn", 3});
            songs.Rows.Add(new object[] {"The Gnome", "Piper At The Gates Of Dawn", 3});
            songs.Rows.Add(new object[] {"Chapter 24", "Piper At The Gates Of Dawn", 3});
            songs.Rows.Add(new object[] {"Scarecrow", "Piper At The Gates Of Dawn", 3});
            songs.Rows.Add(new object[] {"Bike", "Piper At The Gates Of Dawn", 3});
            songs.Rows.Add(new object[] {"Let There Be More Light", "A Saucerful Of Secrets", 3});
            songs.Rows.Add(new object[] {"Remember A Day", "A Saucerful Of Secrets", 3});
            songs.Rows.Add(new object[] {"Set The Controls For The Heart Of The Sun", "A Saucerful Of Secrets", 3});
            songs.Rows.Add(new object[] {"Corporal Clegg", "A Saucerful Of Secrets", 3});
            songs.Rows.Add(new object[] {"A Saucerful Of Secrets", "A Saucerful Of Secrets", 3});
            songs.Rows.Add(new object[] {"See-Saw", "A Saucerful Of Secrets", 3});
            songs.Rows.Add(new object[] {"Jugband Blues", "A Saucerful Of Secrets", 3});
            songs.Rows.Add(new object[] {"Astronomy Domine", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"Careful With That Axe, Eugene", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"Set The Controls For The Heart Of The Sun", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"A Saucerful Of Secrets", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"Sysyphus: Part One", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"Sysyphus: Part Two", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"Sysyphus: Part Three", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"Sysyphus: Part Four", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"Grantchester Meadows", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"Several Species Of Small Furry Animals Gathered Together In A Cave And Grooving With A Pict", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"The Narrow Way: Part One", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"The Narrow Way: Part Two", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"The Narrow Way: Part Three", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"The Grand Vizier's Garden Party: Part One (Entrance)", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"The Grand Vizier's Garden Party: Part Two (Entertainment)", "Ummagumma", 3});
            songs.Rows.Add(new object[] {"The Grand Vizier's Garden Party: Part Three (Exit)", "Ummagumma", 3});
            // add data for the who
            songs.Rows.Add(new object[] {"Out in the Street", "The Who Sings My Generation", 4});
            songs.Rows.Add(new object[] {"I Don't Mind", "The Who Sings My Generation", 4});
            songs.Rows.Add(new object[] {"The Goods Gone", "The Who Sings My Generation", 4});
            songs.Rows.Add(new object[] {"La La La Lies", "The Who Sings My Generation", 4});
            songs.Rows.Add(new object[] {"Much Too Much", "The Who Sings My Generation", 4});
            songs.Rows.Add(new object[] {"My Generation", "The Who Sings My Generation", 4});
            songs.Rows.Add(new object[] {"The Kids are Alright", "The Who Sings My Generation", 4});
            songs.Rows.Add(new object[] {"Please, Please, Please", "The Who Sings My Generation", 4});
            songs.Rows.Add(new object[] {"It's Not True", "The Who Sings My Generation", 4});
            songs.Rows.Add(new object[] {"The Ox", "The Who Sings My Generation", 4});
            songs.Rows.Add(new object[] {"A Legal Matter", "The Who Sings My Generation", 4});
            songs.Rows.Add(new object[] {"I'm a Man", "The Who Sings My Generation", 4});
            songs.Rows.Add(new object[] {"Instant Party (Circles)", "The Who Sings My Generation", 4});
            songs.Rows.Add(new object[] {"Run Run Run", "Happy Jack", 4});
            songs.Rows.Add(new object[] {"Boris The Spider", "Happy Jack", 4});
            songs.Rows.Add(new object[] {"I Need You", "Happy Jack", 4});
            songs.Rows.Add(new object[] {"Whiskey Man", "Happy Jack", 4});
            songs.Rows.Add(new object[] {"Heat Wave/Happy Jack", "Happy Jack", 4});
            songs.Rows.Add(new object[] {"Cobwebs And Strange", "Happy Jack", 4});
            songs.Rows.Add(new object[] {"Don't Look Away", "Happy Jack", 4});
            songs.Rows.Add(new object[] {"See My Way", "Happy Jack", 4});
            songs.Rows.Add(new object[] {"So Sad About Us", "Happy Jack", 4});
            songs.Rows.Add(new object[] {"A Quick One While He's Away", "Happy Jack", 4});
            songs.Rows.Add(new object[] {"Armenia City In The Sky", "The Who Sell Out", 4});
            songs.Rows.Add(new object[] {"Heinz Baked Beans", "The Who Sell Out", 4});
            songs.Rows.Add(new object[] {"Mary Anne With The Shaky Hand", "The Who Sell Out", 4});
            songs.Rows.Add(new object[] {"Odorono", "The Who Sell Out", 4});
            songs.Rows.Add(new object[] {"Tattoo", "The Who Sell Out", 4});
            songs.Rows.Add(new object[] {"Our Love Was", "The Who Sell Out", 4});
            songs.Rows.Add(new object[] {"I Can See For Miles", "The Who Sell Out", 4});
            songs.Rows.Add(new object[] {"I Can't Reach You", "The Who Sell Out", 4});
            songs.Rows.Add(new object[] {"Medac (Spotted Henry)", "The Who Sell Out", 4});
            songs.Rows.Add(new object[] {"Relax", "The Who Sell Out", 4});
            songs.Rows.Add(new object[] {"Silas Stingy", "The Who Sell Out", 4});
            songs.Rows.Add(new object[] {"Sunrise", "The Who Sell Out", 4});
            songs.Rows.Add(new object[] {"Rael 1&2", "The Who Sell Out", 4});
            // create the parent-child relationship
            myDataSet.Relations.Add("cds", artists.Columns["id"], cds.Columns["ArtistID"]);
            // Child songs are found by CD title alone, so if two CDs shared a title each would
            // list the tracks of both. Together with the cds relation, this gives three levels:
            // artist, CD, track.
            myDataSet.Relations.Add("songs", cds.Columns["CD Title"], songs.Columns["CD Title"]);
	}
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // Managed parts are released only when called with disposing true.
            if( disposing && (components != null) )
            {
                components.Dispose();
            }
            base.Dispose( disposing );
        }
		
        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main() 
        {
            // Runs the message loop until this form closes.
            Application.Run(new frmHierarchy());
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmHierarchy));
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.chkImage = new System.Windows.Forms.CheckBox();
            this.tbrOpacity = new System.Windows.Forms.TrackBar();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.fpSpread1 = new FarPoint.Win.Spread.FpSpread();
            this.sheetView1 = new FarPoint.Win.Spread.SheetView();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize) (this.tbrOpacity)).BeginInit();
            ((System.ComponentModel.ISupportInitialize) (this.fpSpread1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize) (this.sheetView1)).BeginInit();
            this.SuspendLayout();
            this.groupBox1.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.chkImage,
            this.tbrOpacity});
            this.groupBox1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte) (0)));
            this.groupBox1.Location = new System.Drawing.Point(608, 72);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(200, 112);
            this.groupBox1.TabIndex = 4;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "AlphaBlend";
            this.chkImage.Location = new System.Drawing.Point(16, 80);
            this.chkImage.Name = "chkImage";
            this.chkImage.Size = new System.Drawing.Size(152, 16);
            this.chkImage.TabIndex = 5;
            this.chkImage.Text = "显示图片";
            this.chkImage.CheckedChanged += new System.EventHandler(this.chkImage_CheckedChanged);
            this.tbrOpacity.Location = new System.Drawing.Point(16, 24);
            this.tbrOpacity.Name = "tbrOpacity";
            this.tbrOpacity.Size = new System.Drawing.Size(152, 42);
            this.tbrOpacity.TabIndex = 4;
            this.tbrOpacity.ValueChanged += new System.EventHandler(this.tbrOpacity_ValueChanged);
            this.pictureBox1.Image = ((System.Drawing.Image) (resources.GetObject("pictureBox1.Image")));
            this.pictureBox1.Location = new System.Drawing.Point(600, 376);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(16, 32);
            this.pictureBox1.TabIndex = 5;
            this.pictureBox1.TabStop = false;
            this.pictureBox1.Visible = false;
			
            this.fpSpread1.Location = new Point(8, 8);
            this.fpSpread1.Name = "fpSpread1";
            this.fpSpread1.RetainSelectionBlock = true;
            this.fpSpread1.Sheets.Add(this.sheetView1);
            this.fpSpread1.Size = new Size(576, 400);
            this.fpSpread1.TabIndex = 7;
            this.fpSpread1.TabStripRatio = 0.5;
            this.fpSpread1.ChildViewCreated += new FarPoint.Win.Spread.ChildViewCreatedEventHandler(this.fpSpread1_ChildViewCreated);
            this.sheetView1.SheetName = "Sheet1";

            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.BackColor = System.Drawing.Color.Silver;
            this.ClientSize = new System.Drawing.Size(816, 413);
            this.Controls.AddRange(new System.Windows.Forms.Control[] {
                                                                          this.fpSpread1,
                                                                          this.pictureBox1,
                                                                          this.groupBox1});
            this.Name = "frmHierarchy";
            this.Text = "分层示例";
            this.Load += new System.EventHandler(this.frmHierarchy_Load);
            this.groupBox1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize) (this.tbrOpacity)).EndInit();
            ((System.ComponentModel.ISupportInitialize) (this.fpSpread1)).EndInit();
            ((System.ComponentModel.ISupportInitialize) (this.sheetView1)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion

        /// <summary>
        /// Styles the top-level sheet, sets the slider range and registers the sheet for alpha
        /// changes. It runs after the constructor has bound the data, so the row and column counts
        /// used below are those of the bound artists table.
        /// </summary>
        private void frmHierarchy_Load(object sender, System.EventArgs e)
        {
            // Header and corner renderers are replaced, and the control's interface and scroll bar
            // renderers are cleared with visual styles off, before any colors are assigned.
            this.fpSpread1.ActiveSheet.ColumnHeader.DefaultStyle.Renderer = new ColumnHeaderRenderer();
            this.fpSpread1.ActiveSheet.RowHeader.DefaultStyle.Renderer = new RowHeaderRenderer();
            this.fpSpread1.ActiveSheet.SheetCorner.DefaultStyle.Renderer = new CornerRenderer();   
            fpSpread1.InterfaceRenderer = null;
            this.fpSpread1.HorizontalScrollBar.Renderer = null;
            this.fpSpread1.VerticalScrollBar.Renderer = null;
            this.fpSpread1.VisualStyles = FarPoint.Win.VisualStyles.Off;

            // This one Font object is shared by every range styled below.
            Font myFont = new Font("Arial",12);
            // The range runs from cell 0,0 to the last row and column present at this point,
            // covering every data cell of the top sheet.
            this.fpSpread1.ActiveSheet.Cells[0, 0, this.fpSpread1.ActiveSheet.RowCount - 1,
                this.fpSpread1.ActiveSheet.ColumnCount - 1].Font = myFont;
            this.fpSpread1.ActiveSheet.Cells[0, 0, this.fpSpread1.ActiveSheet.RowCount - 1,
                this.fpSpread1.ActiveSheet.ColumnCount - 1].ForeColor = Color.Gray;

            // These DarkGray header colors are what the slider later gives alpha to, and what
            // child sheets copy from the first header cell.
            this.fpSpread1.ActiveSheet.ColumnHeader.Cells[0, 0, 0,
                this.fpSpread1.ActiveSheet.ColumnCount - 1].Font = myFont;
            this.fpSpread1.ActiveSheet.ColumnHeader.Cells[0, 0, 0,
                this.fpSpread1.ActiveSheet.ColumnCount - 1].BackColor = Color.DarkGray;
            this.fpSpread1.ActiveSheet.ColumnHeader.Cells[0, 0, 0,
                this.fpSpread1.ActiveSheet.ColumnCount - 1].ForeColor = Color.White;
         
            // Row headers show no automatic numbering or lettering.
            this.fpSpread1.ActiveSheet.RowHeader.AutoText = HeaderAutoText.Blank;
            this.fpSpread1.ActiveSheet.RowHeader.Cells[0, 0, this.fpSpread1.ActiveSheet.RowCount - 1, 0].BackColor = Color.DarkGray;
            this.fpSpread1.ActiveSheet.RowHeader.Cells[0, 0, this.fpSpread1.ActiveSheet.RowCount - 1, 0].ForeColor = Color.White;

            this.fpSpread1.ActiveSheet.SheetCornerStyle.BackColor = Color.DarkGray;
            
            // Two alternating row styles, whose colors the slider and check box also give alpha
            // to.
            this.fpSpread1.ActiveSheet.AlternatingRows[0].BackColor = Color.GhostWhite;
            this.fpSpread1.ActiveSheet.AlternatingRows[1].BackColor = Color.Gainsboro;

            // Widths for columns 0 to 2, which with the artists table bound are its three columns.
            this.fpSpread1.ActiveSheet.SetColumnWidth(0, 150);
            this.fpSpread1.ActiveSheet.SetColumnWidth(1, 300);
            this.fpSpread1.ActiveSheet.SetColumnWidth(2, 50);

            // The area past the last row and column is transparent, so the control's background
            // image can show there.
            this.fpSpread1.ActiveSheet.GrayAreaBackColor = Color.Transparent;

            // Alpha ranges from 1 to 255: at 1 the background colors are almost fully see-through,
            // and at 255 they are opaque. svCollection is still empty here, so any ValueChanged
            // raised by these lines changes nothing.
            this.tbrOpacity.Minimum = 1;
            this.tbrOpacity.Maximum = 255;
            this.tbrOpacity.Value = 1;
            // From here on, the slider and check box affect the top sheet.
            this.svCollection.Add(this.fpSpread1.ActiveSheet);
            // The check box starts unchecked, so this raises CheckedChanged, which sets the
            // background image and applies alpha 1 to the top sheet.
            this.chkImage.Checked = true;
        }

        /// <summary>
        /// For each registered sheet, keeps the red, green and blue of each background color and
        /// replaces only its alpha with the slider value. Example: GhostWhite, RGB 248,248,255, at
        /// slider 128 becomes ARGB 128,248,248,255. Moving the slider again reads the same RGB
        /// back, so only the transparency changes.
        /// </summary>
        private void tbrOpacity_ValueChanged(object sender, System.EventArgs e)
        {
            foreach (SheetView childView in svCollection)
            {
                childView.DefaultStyle.BackColor = Color.FromArgb(tbrOpacity.Value, childView.DefaultStyle.BackColor.R, childView.DefaultStyle.BackColor.G, childView.DefaultStyle.BackColor.B);
                childView.AlternatingRows[0].BackColor = Color.FromArgb(tbrOpacity.Value, childView.AlternatingRows[0].BackColor.R, childView.AlternatingRows[0].BackColor.G, childView.AlternatingRows[0].BackColor.B);
                childView.AlternatingRows[1].BackColor = Color.FromArgb(tbrOpacity.Value, childView.AlternatingRows[1].BackColor.R, childView.AlternatingRows[1].BackColor.G, childView.AlternatingRows[1].BackColor.B);
                // Each header range is read and written as a whole, and the RGB comes from the
                // range's current BackColor.
                childView.RowHeader.Cells[0, 0, childView.RowCount - 1, 0].BackColor = Color.FromArgb(tbrOpacity.Value, childView.RowHeader.Cells[0, 0, childView.RowCount - 1, 0].BackColor.R, childView.RowHeader.Cells[0, 0, childView.RowCount - 1, 0].BackColor.G, childView.RowHeader.Cells[0, 0, childView.RowCount - 1, 0].BackColor.B);
                childView.ColumnHeader.Cells[0, 0, 0, childView.ColumnCount - 1].BackColor = Color.FromArgb(tbrOpacity.Value, childView.ColumnHeader.Cells[0, 0, 0, childView.ColumnCount - 1].BackColor.R, childView.ColumnHeader.Cells[0, 0, 0, childView.ColumnCount - 1].BackColor.G, childView.ColumnHeader.Cells[0, 0, 0, childView.ColumnCount - 1].BackColor.B);
                // The corner is rebuilt from DarkGray each time instead of from its current color.
                childView.SheetCornerStyle.BackColor = Color.FromArgb(tbrOpacity.Value, Color.DarkGray);
            }
        }

        /// <summary>
        /// When checked, shows the hidden picture box's image behind the grid and reapplies the
        /// slider's alpha to each registered sheet, exactly as tbrOpacity_ValueChanged does. When
        /// unchecked, it only removes the image.
        /// </summary>
        private void chkImage_CheckedChanged(object sender, System.EventArgs e)
        {
            if (chkImage.Checked)
            {
                this.fpSpread1.BackgroundImage = pictureBox1.Image;
                foreach (SheetView childView in svCollection)
                {
                    childView.DefaultStyle.BackColor = Color.FromArgb(tbrOpacity.Value, childView.DefaultStyle.BackColor.R, childView.DefaultStyle.BackColor.G, childView.DefaultStyle.BackColor.B);
                    childView.AlternatingRows[0].BackColor = Color.FromArgb(tbrOpacity.Value, childView.AlternatingRows[0].BackColor.R, childView.AlternatingRows[0].BackColor.G, childView.AlternatingRows[0].BackColor.B);
                    childView.AlternatingRows[1].BackColor = Color.FromArgb(tbrOpacity.Value, childView.AlternatingRows[1].BackColor.R, childView.AlternatingRows[1].BackColor.G, childView.AlternatingRows[1].BackColor.B);
                    childView.RowHeader.Cells[0, 0, childView.RowCount - 1, 0].BackColor = Color.FromArgb(tbrOpacity.Value, childView.RowHeader.Cells[0, 0, childView.RowCount - 1, 0].BackColor.R, childView.RowHeader.Cells[0, 0, childView.RowCount - 1, 0].BackColor.G, childView.RowHeader.Cells[0, 0, childView.RowCount - 1, 0].BackColor.B);
                    childView.ColumnHeader.Cells[0, 0, 0, childView.ColumnCount - 1].BackColor = Color.FromArgb(tbrOpacity.Value, childView.ColumnHeader.Cells[0, 0, 0, childView.ColumnCount - 1].BackColor.R, childView.ColumnHeader.Cells[0, 0, 0, childView.ColumnCount - 1].BackColor.G, childView.ColumnHeader.Cells[0, 0, 0, childView.ColumnCount - 1].BackColor.B);
                    childView.SheetCornerStyle.BackColor = Color.FromArgb(tbrOpacity.Value, Color.DarkGray);
                }
            }
            else
            {
                // The alpha already set on the sheets stays as it is.
                this.fpSpread1.BackgroundImage = null;
            }
        }

        /// <summary>
        /// Called when the control creates a child sheet for an expanded row. Styles the child like
        /// the top sheet, copying colors from fpSpread1.ActiveSheet so any alpha the slider already
        /// applied there carries over. It then adds the sheet to svCollection so later slider and
        /// check box changes reach it.
        /// </summary>
        private void fpSpread1_ChildViewCreated(object sender, FarPoint.Win.Spread.ChildViewCreatedEventArgs e)
        {
            e.SheetView.ColumnHeader.DefaultStyle.Renderer = new ColumnHeaderRenderer();
            e.SheetView.RowHeader.DefaultStyle.Renderer = new RowHeaderRenderer();
            e.SheetView.SheetCorner.DefaultStyle.Renderer = new CornerRenderer();   
            // Repeats the control-wide renderer settings from Load; these apply to the whole
            // control, not just to e.SheetView.
            fpSpread1.InterfaceRenderer = null;
            this.fpSpread1.HorizontalScrollBar.Renderer = null;
            this.fpSpread1.VerticalScrollBar.Renderer = null;

            // A new Font is created for each child sheet.
            Font myFont = new Font("Arial",12);
            e.SheetView.Cells[0, 0, e.SheetView.RowCount - 1,
                e.SheetView.ColumnCount - 1].Font = myFont;
            e.SheetView.Cells[0, 0, e.SheetView.RowCount - 1,
                e.SheetView.ColumnCount - 1].ForeColor = Color.Gray;

            e.SheetView.ColumnHeader.Cells[0, 0, 0,
                e.SheetView.ColumnCount - 1].Font = myFont;
            // Copies from the top sheet's first header cell, which Load colored together with the
            // rest of its header row.
            e.SheetView.ColumnHeader.Cells[0, 0, 0,
                e.SheetView.ColumnCount - 1].BackColor = fpSpread1.ActiveSheet.ColumnHeader.Cells[0, 0].BackColor;
            e.SheetView.ColumnHeader.Cells[0, 0, 0,
                e.SheetView.ColumnCount - 1].ForeColor = fpSpread1.ActiveSheet.ColumnHeader.Cells[0, 0].ForeColor;
         
            e.SheetView.RowHeader.AutoText = HeaderAutoText.Blank;
            // The row header range spans every row of the child sheet as it exists at creation.
            e.SheetView.RowHeader.Cells[0, 0, e.SheetView.RowCount - 1, 0].BackColor = fpSpread1.ActiveSheet.RowHeader.Cells[0, 0].BackColor;
            e.SheetView.RowHeader.Cells[0, 0, e.SheetView.RowCount - 1, 0].ForeColor = fpSpread1.ActiveSheet.RowHeader.Cells[0, 0].ForeColor;

            // The corner takes the top sheet's corner color, including any alpha the slider has
            // set on it.
            e.SheetView.SheetCornerStyle.BackColor = fpSpread1.ActiveSheet.SheetCornerStyle.BackColor;
            
            // Alternating row colors are copied with their current alpha, so a child created after
            // the slider moved starts at that transparency.
            e.SheetView.AlternatingRows[0].BackColor = fpSpread1.ActiveSheet.AlternatingRows[0].BackColor;
            e.SheetView.AlternatingRows[1].BackColor = fpSpread1.ActiveSheet.AlternatingRows[1].BackColor;

            // The child sheet's gray area is also transparent, as on the top sheet.
            e.SheetView.GrayAreaBackColor = Color.Transparent;
            // Registered after its colors are set. Its DefaultStyle back color is not copied here,
            // so that color keeps its own alpha until the slider next moves or the box is checked.
            this.svCollection.Add(e.SheetView);
        }
    }
}
