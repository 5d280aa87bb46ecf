' Shows a three-level artist, CD and song hierarchy in a FarPoint Spread grid drawn over a
' background image, with a slider that sets the alpha of the grid's background colors. The
' constructor builds an in-memory DataSet with two relations and binds the top sheet to its
' artists table. Load then styles that sheet, registers it in svCollection and checks the image
' box, whose handler shows the picture and applies the slider's alpha. Each child sheet the grid
' creates is styled from the top sheet's current colors and added to svCollection. Later slider or
' checkbox changes recolor every sheet registered so far.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class frmHierarchy

    Dim sv As New SheetView()
    ''' <summary>
    ''' Holds every sheet whose background alpha follows the slider: the top sheet, added in Load,
    ''' and each child sheet, added in ChildViewCreated. The 10 is only a starting capacity, and the
    ''' ArrayList grows past it.
    ''' </summary>
    Dim svCollection As New ArrayList(10)
    ''' <summary>
    ''' Filled by CreateDataSet, which must run before the binding in the constructor reads it; it
    ''' then stays the grid's data source.
    ''' </summary>
    Dim myDataSet As DataSet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        CreateDataSet()
        Dim dt As DataTable
        ' Assumes the active sheet's data model is a DefaultSheetDataModel; CType throws
        ' InvalidCastException if it is any other model type.
        Dim dsm As FarPoint.Win.Spread.Model.DefaultSheetDataModel = CType(FpSpread1.ActiveSheet.Models.Data, FarPoint.Win.Spread.Model.DefaultSheetDataModel)
        ' Turns off AllowNew on the default view of each of the three tables, so no bound view
        ' offers a blank row for adding records.
        For Each dt In myDataSet.Tables
            dt.DefaultView.AllowNew = False
        Next
        ' Makes the artists table the top level, so the top sheet shows one row per artist. CDs
        ' and songs are reached through the DataSet's relations rather than bound directly.
        dsm.DataMember = "artists"
        dsm.DataSource = myDataSet
        ' Done after DataSource is set, so it applies to the data view the sheet is now using, not
        ' just to the tables' default views.
        FpSpread1.ActiveSheet.GetDataView(False).AllowNew = False
    End Sub

    <STAThread()> _
    Public Shared Sub Main()
        ' Uses the form's default instance, which is constructed on first access, so the
        ' constructor and its data binding run before the message loop starts.
        Application.Run(My.Forms.frmHierarchy)
    End Sub

    ''' <summary>
    ''' Builds three tables (artists, cds, Songs) and links them with two relations: artist id to CD
    ''' ArtistID, and CD title to song CD title. The nesting comes from those relations alone, so
    ''' the key values typed below must match exactly between tables.
    ''' </summary>
    Private Sub CreateDataSet()
        ' Create two DataTables.
        Dim t1, t2 As DataTable
        ' The column types are looked up by name; the result is the same as GetType(String) and
        ' GetType(Integer).
        Dim strt As Type = System.Type.[GetType]("System.String")
        Dim intt As Type = System.Type.[GetType]("System.Int32")

        ' DataSet automatically enforces referential integrity, so for 
        ' the purposes of this sample, disable the constraints.
        myDataSet = New DataSet()
        myDataSet.EnforceConstraints = False

        'Populate the tables
        t1 = myDataSet.Tables.Add("artists")
        ' The id column is the parent key that cds.ArtistID points at. Column order here fixes the
        ' order in which values are given in each row.
        t1.Columns.AddRange(New DataColumn() {New DataColumn("Artist", strt), New DataColumn("Website", strt), New DataColumn("id", intt)})
        ' Values go in column order Artist, Website, id. The ids run 0 to 4, one per artist, and
        ' are the only link to that artist's CDs.
        t1.Rows.Add(New Object() {"Aerosmith", "http://www.aerosmith.com/detect.html", 0})
        t1.Rows.Add(New Object() {"Foreigner", "http://www.foreigneronline.com/", 1})
        t1.Rows.Add(New Object() {"Jimi Hendrix", "http://www.jimi-hendrix.com/", 2})
        t1.Rows.Add(New Object() {"Pink Floyd", "http://www.pinkfloyd.com", 3})
        t1.Rows.Add(New Object() {"The Who", "http://www.thewho.net/", 4})

        t2 = myDataSet.Tables.Add("cds")
        ' Year is stored as String, so it sorts as text. For four-digit years such as 1967 and
        ' 1978, text order equals numeric order.
        t2.Columns.AddRange(New DataColumn() {New DataColumn("CD Title", strt), New DataColumn("Label", strt), New DataColumn("Year", strt), New DataColumn("ArtistID", intt)})
        ' The trailing ArtistID picks the parent artist. For example, the three rows with 0 all
        ' nest under the Aerosmith row whose id is 0.
        t2.Rows.Add(New Object() {"Aerosmith", "Columbia", "1973", 0})
        t2.Rows.Add(New Object() {"Get Your Wings", "Columbia", "1974", 0})
        t2.Rows.Add(New Object() {"Toys In The Attic", "Columbia", "1975", 0})
        t2.Rows.Add(New Object() {"Foreigner", "Atlantic", "1977", 1})
        t2.Rows.Add(New Object() {"Double Vision", "Atlantic", "1978", 1})
        t2.Rows.Add(New Object() {"Head Games", "Atlantic", "1979", 1})
        t2.Rows.Add(New Object() {"Are You Experienced", "MCA", "1967", 2})
        t2.Rows.Add(New Object() {"Axis: Bold As Love", "MCA", "1968", 2})
        t2.Rows.Add(New Object() {"Electic Ladyland", "MCA", "1968", 2})
        t2.Rows.Add(New Object() {"Piper At The Gates Of Dawn", "EMI", "1967", 3})
        t2.Rows.Add(New Object() {"A Saucerful Of Secrets", "EMI", "1968", 3})
        t2.Rows.Add(New Object() {"Ummagumma", "EMI", "1969", 3})
        t2.Rows.Add(New Object() {"The Who Sings My Generation", "Decca", "1966", 4})
        t2.Rows.Add(New Object() {"Happy Jack", "Decca", "1967", 4})
        t2.Rows.Add(New Object() {"The Who Sell Out", "Decca", "1967", 4})

        ' Songs carries an ArtistID column, but neither relation uses it. A track's parent is
        ' chosen by its CD Title alone.
        Dim t3 As DataTable = myDataSet.Tables.Add("Songs")
        t3.Columns.AddRange(New DataColumn() {New DataColumn("Track", strt), New DataColumn("CD Title", strt), New DataColumn("ArtistID", intt)})
        ' The second value is matched against cds."CD Title", not the artist name. "Aerosmith"
        ' here means the CD of that name, so these eight tracks nest under that CD row.
        t3.Rows.Add(New Object() {"Make It", "Aerosmith", 0})
        t3.Rows.Add(New Object() {"Somebody", "Aerosmith", 0})
        t3.Rows.Add(New Object() {"Dream On", "Aerosmith", 0})
        t3.Rows.Add(New Object() {"One Way Street", "Aerosmith", 0})
        t3.Rows.Add(New Object() {"Mama Kin", "Aerosmith", 0})
        t3.Rows.Add(New Object() {"Write Me", "Aerosmith", 0})
        t3.Rows.Add(New Object() {"Movin' Out", "Aerosmith", 0})
        t3.Rows.Add(New Object() {"Walkin' The Dog", "Aerosmith", 0})
        t3.Rows.Add(New Object() {"Same Old Song And Dance", "Get Your Wings", 0})
        t3.Rows.Add(New Object() {"Lord Of The Thighs", "Get Your Wings", 0})
        t3.Rows.Add(New Object() {"Spaced", "Get Your Wings", 0})
        t3.Rows.Add(New Object() {"Woman Of The World", "Get Your Wings", 0})
        t3.Rows.Add(New Object() {"S.O.S. (Too Bad)", "Get Your Wings", 0})
        t3.Rows.Add(New Object() {"Train Kept A Rollin'", "Get Your Wings", 0})
        t3.Rows.Add(New Object() {"Seasons Of Wither", "Get Your Wings", 0})
        t3.Rows.Add(New Object() {"Pandora's Box", "Get Your Wings", 0})
        ' The trailing space is in the Track value, which is display data, so it has no effect on
        ' which CD this row nests under.
        t3.Rows.Add(New Object() {"Toys In The Attic ", "Toys In The Attic", 0})
        t3.Rows.Add(New Object() {"Uncle Salty", "Toys In The Attic", 0})
        t3.Rows.Add(New Object() {"Adam's Apple", "Toys In The Attic", 0})
        t3.Rows.Add(New Object() {"Walk This Way", "Toys In The Attic", 0})
        t3.Rows.Add(New Object() {"Big Ten Inch Record", "Toys In The Attic", 0})
        t3.Rows.Add(New Object() {"Sweet Emotion", "Toys In The Attic", 0})
        t3.Rows.Add(New Object() {"No More No More", "Toys In The Attic", 0})
        t3.Rows.Add(New Object() {"Round And Round", "Toys In The Attic", 0})
        t3.Rows.Add(New Object() {"You See Me Crying", "Toys In The Attic", 0})
        t3.Rows.Add(New Object() {"Feels Like The First Time", "Foreigner", 1})
        t3.Rows.Add(New Object() {"Cold As Ice", "Foreigner", 1})
        t3.Rows.Add(New Object() {"Starrider", "Foreigner", 1})
        t3.Rows.Add(New Object() {"Headknocker", "Foreigner", 1})
        t3.Rows.Add(New Object() {"The Damage Is Done", "Foreigner", 1})
        t3.Rows.Add(New Object() {"Long, Long Way From Home", "Foreigner", 1})
        t3.Rows.Add(New Object() {"Woman Oh Woman", "Foreigner", 1})
        t3.Rows.Add(New Object() {"At War With The World", "Foreigner", 1})
        t3.Rows.Add(New Object() {"Fool For You Anyway", "Foreigner", 1})
        t3.Rows.Add(New Object() {"I Need You", "Foreigner", 1})
        t3.Rows.Add(New Object() {"Hot Blooded", "Double Vision", 1})
        t3.Rows.Add(New Object() {"Blue Morning, Blue Day", "Double Vision", 1})
        t3.Rows.Add(New Object() {"You're All I Am", "Double Vision", 1})
        t3.Rows.Add(New Object() {"Back Where You Belong", "Double Vision", 1})
        t3.Rows.Add(New Object() {"Love Has Taken Its Toll", "Double Vision", 1})
        t3.Rows.Add(New Object() {"Double Vision", "Double Vision", 1})
        t3.Rows.Add(New Object() {"Tramontane", "Double Vision", 1})
        t3.Rows.Add(New Object() {"I Have Waited So Long", "Double Vision", 1})
        t3.Rows.Add(New Object() {"Lonely Children", "Double Vision", 1})
        t3.Rows.Add(New Object() {"Spellbinder", "Double Vision", 1})
        t3.Rows.Add(New Object() {"Dirty White Boy", "Head Games", 1})
        t3.Rows.Add(New Object() {"Love On The Telephone", "Head Games", 1})
        t3.Rows.Add(New Object() {"Woman", "Head Games", 1})
        t3.Rows.Add(New Object() {"I'll Get Even With You", "Head Games", 1})
        t3.Rows.Add(New Object() {"Seventeen", "Head Games", 1})
        t3.Rows.Add(New Object() {"Head Games", "Head Games", 1})
        t3.Rows.Add(New Object() {"The Modern Day", "Head Games", 1})
        t3.Rows.Add(New Object() {"Blinded By Science", "Head Games", 1})
        t3.Rows.Add(New Object() {"Do What You Like", "Head Games", 1})
        t3.Rows.Add(New Object() {"Rev On The Red Line", "Head Games", 1})
        t3.Rows.Add(New Object() {"Purple Haze", "Are You Experienced", 2})
        t3.Rows.Add(New Object() {"Manic Depression", "Are You Experienced", 2})
        t3.Rows.Add(New Object() {"Hey Joe", "Are You Experienced", 2})
        t3.Rows.Add(New Object() {"Love Or Confusion", "Are You Experienced", 2})
        t3.Rows.Add(New Object() {"May This Be Love", "Are You Experienced", 2})
        t3.Rows.Add(New Object() {"I Don't Live Today", "Are You Experienced", 2})
        t3.Rows.Add(New Object() {"The Wind Cries Mary", "Are You Experienced", 2})
        t3.Rows.Add(New Object() {"Third Stone From The Sun", "Are You Experienced", 2})
        t3.Rows.Add(New Object() {"Foxey Lady", "Are You Experienced", 2})
        t3.Rows.Add(New Object() {"Are You Experienced?", "Are You Experienced", 2})
        t3.Rows.Add(New Object() {"EXP", "Axis: Bold As Love", 2})
        t3.Rows.Add(New Object() {"Up From The Skies", "Axis: Bold As Love", 2})
        t3.Rows.Add(New Object() {"Spanish Castle Magic", "Axis: Bold As Love", 2})
        t3.Rows.Add(New Object() {"Wait Until Tomorrow", "Axis: Bold As Love", 2})
        t3.Rows.Add(New Object() {"Ain't No Telling", "Axis: Bold As Love", 2})
        t3.Rows.Add(New Object() {"Little Wing", "Axis: Bold As Love", 2})
        t3.Rows.Add(New Object() {"If 6 Was Nine", "Axis: Bold As Love", 2})
        t3.Rows.Add(New Object() {"You Got Me Floatin'", "Axis: Bold As Love", 2})
        t3.Rows.Add(New Object() {"Castles Made Of Sand", "Axis: Bold As Love", 2})
        t3.Rows.Add(New Object() {"She's So Fine", "Axis: Bold As Love", 2})
        t3.Rows.Add(New Object() {"One Rainy Wish", "Axis: Bold As Love", 2})
        t3.Rows.Add(New Object() {"Little Miss Lover", "Axis: Bold As Love", 2})
        t3.Rows.Add(New Object() {"Bold As Love", "Axis: Bold As Love", 2})
        ' The key text must equal the cds row's title character for character, and this spelling
        ' matches that row. Any variation would leave the track without a parent and hidden from
        ' the hierarchy.
        t3.Rows.Add(New Object() {"...And The Gods Made Love", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"Have You Ever Been (To Electric Ladyland)", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"Crosstown Traffic", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"Voodoo Chile", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"Little Miss Strange", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"Long Hot Summer Night", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"Come On", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"Gypsy Eyes", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"Burning Of The Midnight Lamp", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"Rainy Day, Dream Away", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"1983...(A Merman I Should Turn To Be)", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"Moon Turn The Tides... Gently, Gently Away", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"Still Raining, Still Dreaming", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"House Burning Down", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"All Along The Watchtower", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"Voodoo Child (Slight Return}", "Electic Ladyland", 2})
        t3.Rows.Add(New Object() {"Astronomy Domine", "Piper At The Gates Of Dawn", 3})
        t3.Rows.Add(New Object() {"Lucifer Sam", "Piper At The Gates Of Dawn", 3})
        t3.Rows.Add(New Object() {"Matilda Mother", "Piper At The Gates Of Dawn", 3})
        t3.Rows.Add(New Object() {"Flaming", "Piper At The Gates Of Dawn", 3})
        t3.Rows.Add(New Object() {"Pow R. Toc H.", "Piper At The Gates Of Dawn", 3})
        t3.Rows.Add(New Object() {"Take Up Thy Stethoscope And Walk", "Piper At The Gates Of Dawn", 3})
        t3.Rows.Add(New Object() {"Interstellar Overdrive", "Piper At The Gates Of Dawn", 3})
        t3.Rows.Add(New Object() {"The Gnome", "Piper At The Gates Of Dawn", 3})
        t3.Rows.Add(New Object() {"Chapter 24", "Piper At The Gates Of Dawn", 3})
        t3.Rows.Add(New Object() {"Scarecrow", "Piper At The Gates Of Dawn", 3})
        t3.Rows.Add(New Object() {"Bike", "Piper At The Gates Of Dawn", 3})
        t3.Rows.Add(New Object() {"Let There Be More Light", "A Saucerful Of Secrets", 3})
        t3.Rows.Add(New Object() {"Remember A Day", "A Saucerful Of Secrets", 3})
        t3.Rows.Add(New Object() {"Set The Controls For The Heart Of The Sun", "A Saucerful Of Secrets", 3})
        t3.Rows.Add(New Object() {"Corporal Clegg", "A Saucerful Of Secrets", 3})
        t3.Rows.Add(New Object() {"A Saucerful Of Secrets", "A Saucerful Of Secrets", 3})
        t3.Rows.Add(New Object() {"See-Saw", "A Saucerful Of Secrets", 3})
        t3.Rows.Add(New Object() {"Jugband Blues", "A Saucerful Of Secrets", 3})
        ' Track names may repeat across CDs, since Track is not a key. These titles also appear
        ' under other Pink Floyd CDs and stay separate rows.
        t3.Rows.Add(New Object() {"Astronomy Domine", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"Careful With That Axe, Eugene", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"Set The Controls For The Heart Of The Sun", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"A Saucerful Of Secrets", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"Sysyphus: Part One", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"Sysyphus: Part Two", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"Sysyphus: Part Three", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"Sysyphus: Part Four", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"Grantchester Meadows", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"Several Species Of Small Furry Animals Gathered Together In A Cave And Grooving With A Pict", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"The Narrow Way: Part One", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"The Narrow Way: Part Two", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"The Narrow Way: Part Three", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"The Grand Vizier's Garden Party: Part One (Entrance)", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"The Grand Vizier's Garden Party: Part Two (Entertainment)", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"The Grand Vizier's Garden Party: Part Three (Exit)", "Ummagumma", 3})
        t3.Rows.Add(New Object() {"Out in the Street", "The Who Sings My Generation", 4})
        t3.Rows.Add(New Object() {"I Don't Mind", "The Who Sings My Generation", 4})
        t3.Rows.Add(New Object() {"The Goods Gone", "The Who Sings My Generation", 4})
        t3.Rows.Add(New Object() {"La La La Lies", "The Who Sings My Generation", 4})
        t3.Rows.Add(New Object() {"Much Too Much", "The Who Sings My Generation", 4})
        t3.Rows.Add(New Object() {"My Generation", "The Who Sings My Generation", 4})
        t3.Rows.Add(New Object() {"The Kids are Alright", "The Who Sings My Generation", 4})
        t3.Rows.Add(New Object() {"Please, Please, Please", "The Who Sings My Generation", 4})
        t3.Rows.Add(New Object() {"It's Not True", "The Who Sings My Generation", 4})
        t3.Rows.Add(New Object() {"The Ox", "The Who Sings My Generation", 4})
        t3.Rows.Add(New Object() {"A Legal Matter", "The Who Sings My Generation", 4})
        t3.Rows.Add(New Object() {"I'm a Man", "The Who Sings My Generation", 4})
        t3.Rows.Add(New Object() {"Instant Party (Circles)", "The Who Sings My Generation", 4})
        t3.Rows.Add(New Object() {"Run Run Run", "Happy Jack", 4})
        t3.Rows.Add(New Object() {"Boris The Spider", "Happy Jack", 4})
        ' The same track name also appears under a Foreigner CD; each row still nests only under
        ' the CD whose title it carries.
        t3.Rows.Add(New Object() {"I Need You", "Happy Jack", 4})
        t3.Rows.Add(New Object() {"Whiskey Man", "Happy Jack", 4})
        t3.Rows.Add(New Object() {"Heat Wave/Happy Jack", "Happy Jack", 4})
        t3.Rows.Add(New Object() {"Cobwebs And Strange", "Happy Jack", 4})
        t3.Rows.Add(New Object() {"Don't Look Away", "Happy Jack", 4})
        t3.Rows.Add(New Object() {"See My Way", "Happy Jack", 4})
        t3.Rows.Add(New Object() {"So Sad About Us", "Happy Jack", 4})
        t3.Rows.Add(New Object() {"A Quick One While He's Away", "Happy Jack", 4})
        t3.Rows.Add(New Object() {"Armenia City In The Sky", "The Who Sell Out", 4})
        t3.Rows.Add(New Object() {"Heinz Baked Beans", "The Who Sell Out", 4})
        t3.Rows.Add(New Object() {"Mary Anne With The Shaky Hand", "The Who Sell Out", 4})
        t3.Rows.Add(New Object() {"Odorono", "The Who Sell Out", 4})
        t3.Rows.Add(New Object() {"Tattoo", "The Who Sell Out", 4})
        t3.Rows.Add(New Object() {"Our Love Was", "The Who Sell Out", 4})
        t3.Rows.Add(New Object() {"I Can See For Miles", "The Who Sell Out", 4})
        t3.Rows.Add(New Object() {"I Can't Reach You", "The Who Sell Out", 4})
        t3.Rows.Add(New Object() {"Medac (Spotted Henry)", "The Who Sell Out", 4})
        t3.Rows.Add(New Object() {"Relax", "The Who Sell Out", 4})
        t3.Rows.Add(New Object() {"Silas Stingy", "The Who Sell Out", 4})
        t3.Rows.Add(New Object() {"Sunrise", "The Who Sell Out", 4})
        t3.Rows.Add(New Object() {"Rael 1&2", "The Who Sell Out", 4})

        ' Create DataRelation.
        myDataSet.Relations.Add("cds", _
        t1.Columns("id"), t2.Columns("ArtistID"))

        ' The cds relation just above joins artists.id to cds.ArtistID, and this one joins cds."CD
        ' Title" to Songs."CD Title". Because songs link by title only, two CDs sharing a title
        ' would show each other's tracks; every CD title in the data is distinct.
        myDataSet.Relations.Add("songs", _
        t2.Columns("CD Title"), t3.Columns("CD Title"))
    End Sub

    ''' <summary>
    ''' Styles the top sheet and sets up the opacity slider and image checkbox. The sheet is
    ''' registered in svCollection before the checkbox is set, so the checkbox handler can recolor
    ''' it.
    ''' </summary>
    Private Sub frmHierarchy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Replaces the header and corner renderers, and the lines below clear the interface and
        ' scroll-bar renderers and switch visual styles off. This takes themed drawing away so
        ' that the plain colors set further down are what appear.
        FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle.Renderer = New ColumnHeaderRenderer
        FpSpread1.ActiveSheet.RowHeader.DefaultStyle.Renderer = New RowHeaderRenderer
        FpSpread1.ActiveSheet.SheetCorner.DefaultStyle.Renderer = New CornerRenderer
        FpSpread1.InterfaceRenderer = Nothing
        CType(FpSpread1.HorizontalScrollBar, FpScrollBar).Renderer = Nothing
        CType(FpSpread1.VerticalScrollBar, FpScrollBar).Renderer = Nothing
        FpSpread1.VisualStyles = FarPoint.Win.VisualStyles.Off

        ' One Font object is shared by the data cells and the column header row.
        Dim headFont As Drawing.Font = New Drawing.Font("Arial", 12)

        With FpSpread1.ActiveSheet
            ' The range spans every bound data cell, rows 0 to RowCount-1 and columns 0 to
            ' ColumnCount-1. With five artists and three columns, that is 5 by 3 cells.
            .Cells(0, 0, FpSpread1.ActiveSheet.RowCount - 1, FpSpread1.ActiveSheet.ColumnCount - 1).Font = headFont
            .Cells(0, 0, FpSpread1.ActiveSheet.RowCount - 1, FpSpread1.ActiveSheet.ColumnCount - 1).ForeColor = Drawing.Color.Gray

            ' Column header row 0 across all columns gets the same font as the data, plus white
            ' text on dark gray.
            .ColumnHeader.Cells(0, 0, 0, FpSpread1.ActiveSheet.ColumnCount - 1).Font = headFont
            .ColumnHeader.Cells(0, 0, 0, FpSpread1.ActiveSheet.ColumnCount - 1).BackColor = Drawing.Color.DarkGray
            .ColumnHeader.Cells(0, 0, 0, FpSpread1.ActiveSheet.ColumnCount - 1).ForeColor = Drawing.Color.White

            ' Blank auto text removes the row numbers, leaving the row header as a colored strip.
            .RowHeader.AutoText = HeaderAutoText.Blank
            ' These header colors are read back later as the template for every child sheet in
            ' ChildViewCreated.
            .RowHeader.Cells(0, 0, FpSpread1.ActiveSheet.RowCount - 1, 0).BackColor = Drawing.Color.DarkGray
            .RowHeader.Cells(0, 0, FpSpread1.ActiveSheet.RowCount - 1, 0).ForeColor = Drawing.Color.White

            .SheetCornerStyle.BackColor = Drawing.Color.DarkGray

            ' Entry 0 and entry 1 alternate down the rows, giving even and odd rows the two
            ' background colors.
            .AlternatingRows(0).BackColor = Drawing.Color.GhostWhite
            .AlternatingRows(1).BackColor = Drawing.Color.Gainsboro

            ' Widths apply by position to the bound columns Artist, Website and id, in table
            ' order, so the long URLs get the widest column.
            .SetColumnWidth(0, 150)
            .SetColumnWidth(1, 300)
            .SetColumnWidth(2, 50)

            ' A transparent gray area lets the background image show past the last row and column.
            .GrayAreaBackColor = Drawing.Color.Transparent
        End With

        ' The slider value is used directly as the alpha byte: 255 is opaque and 1 is almost fully
        ' transparent. The range stops at 1, so 0 is never applied.
        tbrOpacity.Minimum = 1
        tbrOpacity.Maximum = 255
        tbrOpacity.Value = 1

        ' Must come before the checkbox is set, because the CheckedChanged handler recolors only
        ' sheets already in svCollection.
        svCollection.Add(FpSpread1.ActiveSheet)
        ' Setting Checked raises CheckedChanged only if the value actually changes. If the
        ' designer already had the box checked, the handler does not run here.
        chkImage.Checked = True
    End Sub

    ''' <summary>
    ''' Gives each registered sheet's backgrounds the slider value as alpha. Red, green and blue are
    ''' read back from the current color, so repeated moves change only transparency. For example,
    ''' DarkGray (169,169,169) at slider 128 becomes ARGB(128,169,169,169), and at 255 it is opaque
    ''' again.
    ''' </summary>
    Private Sub tbrOpacity_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrOpacity.ValueChanged
        Dim svMember As SheetView
        For Each svMember In svCollection
            svMember.DefaultStyle.BackColor = Drawing.Color.FromArgb(Me.tbrOpacity.Value, svMember.DefaultStyle.BackColor.R, svMember.DefaultStyle.BackColor.G, svMember.DefaultStyle.BackColor.B)
            svMember.AlternatingRows(0).BackColor = Drawing.Color.FromArgb(Me.tbrOpacity.Value, svMember.AlternatingRows(0).BackColor.R, svMember.AlternatingRows(0).BackColor.G, svMember.AlternatingRows(0).BackColor.B)
            svMember.AlternatingRows(1).BackColor = Drawing.Color.FromArgb(Me.tbrOpacity.Value, svMember.AlternatingRows(1).BackColor.R, svMember.AlternatingRows(1).BackColor.G, svMember.AlternatingRows(1).BackColor.B)
            ' The row header range spans this sheet's own RowCount, so child sheets of different
            ' sizes are each covered fully. The range's current color supplies the RGB parts.
            svMember.RowHeader.Cells(0, 0, svMember.RowCount - 1, 0).BackColor = Drawing.Color.FromArgb(Me.tbrOpacity.Value, svMember.RowHeader.Cells(0, 0, svMember.RowCount - 1, 0).BackColor.R, svMember.RowHeader.Cells(0, 0, svMember.RowCount - 1, 0).BackColor.G, svMember.RowHeader.Cells(0, 0, svMember.RowCount - 1, 0).BackColor.B)
            svMember.ColumnHeader.Cells(0, 0, 0, svMember.ColumnCount - 1).BackColor = Drawing.Color.FromArgb(Me.tbrOpacity.Value, svMember.ColumnHeader.Cells(0, 0, 0, svMember.ColumnCount - 1).BackColor.R, svMember.ColumnHeader.Cells(0, 0, 0, svMember.ColumnCount - 1).BackColor.G, svMember.ColumnHeader.Cells(0, 0, 0, svMember.ColumnCount - 1).BackColor.B)
            ' Unlike the other parts, the corner is rebuilt from DarkGray instead of its current
            ' color, so any other corner color would be replaced here.
            svMember.SheetCornerStyle.BackColor = Drawing.Color.FromArgb(Me.tbrOpacity.Value, Drawing.Color.DarkGray)
        Next
    End Sub

    ''' <summary>
    ''' Shows or hides the background image. On showing, it reapplies the current slider alpha to
    ''' every registered sheet.
    ''' </summary>
    Private Sub chkImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkImage.CheckedChanged
        Dim svMember As SheetView
        If chkImage.Checked Then
            ' The image comes from pictureBox1, so the grid shows whatever that control currently
            ' holds.
            FpSpread1.BackgroundImage = pictureBox1.Image
            ' Same recoloring as the slider handler, so turning the image on brings all sheets in
            ' line with the current slider value.
            For Each svMember In svCollection
                svMember.DefaultStyle.BackColor = Drawing.Color.FromArgb(Me.tbrOpacity.Value, svMember.DefaultStyle.BackColor.R, svMember.DefaultStyle.BackColor.G, svMember.DefaultStyle.BackColor.B)
                svMember.AlternatingRows(0).BackColor = Drawing.Color.FromArgb(Me.tbrOpacity.Value, svMember.AlternatingRows(0).BackColor.R, svMember.AlternatingRows(0).BackColor.G, svMember.AlternatingRows(0).BackColor.B)
                svMember.AlternatingRows(1).BackColor = Drawing.Color.FromArgb(Me.tbrOpacity.Value, svMember.AlternatingRows(1).BackColor.R, svMember.AlternatingRows(1).BackColor.G, svMember.AlternatingRows(1).BackColor.B)
                svMember.RowHeader.Cells(0, 0, svMember.RowCount - 1, 0).BackColor = Drawing.Color.FromArgb(Me.tbrOpacity.Value, svMember.RowHeader.Cells(0, 0, svMember.RowCount - 1, 0).BackColor.R, svMember.RowHeader.Cells(0, 0, svMember.RowCount - 1, 0).BackColor.G, svMember.RowHeader.Cells(0, 0, svMember.RowCount - 1, 0).BackColor.B)
                svMember.ColumnHeader.Cells(0, 0, 0, svMember.ColumnCount - 1).BackColor = Drawing.Color.FromArgb(Me.tbrOpacity.Value, svMember.ColumnHeader.Cells(0, 0, 0, svMember.ColumnCount - 1).BackColor.R, svMember.ColumnHeader.Cells(0, 0, 0, svMember.ColumnCount - 1).BackColor.G, svMember.ColumnHeader.Cells(0, 0, 0, svMember.ColumnCount - 1).BackColor.B)
                svMember.SheetCornerStyle.BackColor = Drawing.Color.FromArgb(Me.tbrOpacity.Value, Drawing.Color.DarkGray)
            Next
        Else
            ' Only the image is removed. The colors keep whatever alpha they had and are drawn
            ' over the control's plain background.
            FpSpread1.BackgroundImage = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Styles each child sheet the grid creates to match the top sheet, then registers it in
    ''' svCollection so later slider and checkbox changes reach it too.
    ''' </summary>
    Private Sub FpSpread1_ChildViewCreated(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChildViewCreatedEventArgs) Handles FpSpread1.ChildViewCreated
        ' Each child gets its own new renderer instances, the same types the top sheet received in
        ' Load.
        e.SheetView.ColumnHeader.DefaultStyle.Renderer = New ColumnHeaderRenderer
        e.SheetView.RowHeader.DefaultStyle.Renderer = New RowHeaderRenderer
        e.SheetView.SheetCorner.DefaultStyle.Renderer = New CornerRenderer

        ' Repeats the renderer clearing from Load each time a child sheet appears.
        FpSpread1.InterfaceRenderer = Nothing
        CType(FpSpread1.HorizontalScrollBar, FpScrollBar).Renderer = Nothing
        CType(FpSpread1.VerticalScrollBar, FpScrollBar).Renderer = Nothing

        ' A new Font is created for each child sheet rather than shared with the top sheet.
        Dim headFont As Drawing.Font = New Drawing.Font("Arial", 12)

        ' Uses the child's own counts. For example, Aerosmith's CD sheet has 3 rows, one per CD
        ' with ArtistID 0.
        e.SheetView.Cells(0, 0, e.SheetView.RowCount - 1, e.SheetView.ColumnCount - 1).Font = headFont
        e.SheetView.Cells(0, 0, e.SheetView.RowCount - 1, e.SheetView.ColumnCount - 1).ForeColor = Drawing.Color.Gray

        e.SheetView.ColumnHeader.Cells(0, 0, 0, e.SheetView.ColumnCount - 1).Font = headFont
        ' Copies the header colors from the top sheet's first header cell, including any alpha the
        ' slider has applied. A new child therefore matches the current transparency without
        ' waiting for the slider to move.
        e.SheetView.ColumnHeader.Cells(0, 0, 0, e.SheetView.ColumnCount - 1).BackColor = FpSpread1.ActiveSheet.ColumnHeader.Cells(0, 0).BackColor
        e.SheetView.ColumnHeader.Cells(0, 0, 0, e.SheetView.ColumnCount - 1).ForeColor = FpSpread1.ActiveSheet.ColumnHeader.Cells(0, 0).ForeColor

        e.SheetView.RowHeader.AutoText = HeaderAutoText.Blank
        e.SheetView.RowHeader.Cells(0, 0, e.SheetView.RowCount - 1, 0).BackColor = FpSpread1.ActiveSheet.RowHeader.Cells(0, 0).BackColor
        e.SheetView.RowHeader.Cells(0, 0, e.SheetView.RowCount - 1, 0).ForeColor = FpSpread1.ActiveSheet.RowHeader.Cells(0, 0).ForeColor

        ' The corner, like the headers, takes the top sheet's current color and alpha.
        e.SheetView.SheetCornerStyle.BackColor = FpSpread1.ActiveSheet.SheetCornerStyle.BackColor

        ' The alternating row colors are copied with their current alpha, so even and odd rows
        ' match the top sheet.
        e.SheetView.AlternatingRows(0).BackColor = FpSpread1.ActiveSheet.AlternatingRows(0).BackColor
        e.SheetView.AlternatingRows(1).BackColor = FpSpread1.ActiveSheet.AlternatingRows(1).BackColor

        ' A transparent gray area lets the background image show around the child sheet's cells.
        e.SheetView.GrayAreaBackColor = Drawing.Color.Transparent

        ' ArrayList.Add does not check for duplicates. A sheet added twice is simply recolored
        ' twice with the same value on each later change.
        svCollection.Add(e.SheetView)
    End Sub
End Class
