' A form that browses a wine catalogue through a chain of Spread grids. Clicking a main category
' loads its subcategories, clicking a subcategory loads its regions, and clicking a region loads
' the matching products into the wine list. Each grid is placed to the right of the one before it.
' Data comes from the valmeNia Categories, Vendors and Products classes, each built with the
' configured connection string, and every load rebinds and restyles its grid. Ticking a wine's
' Order box copies it into the cart grid, and unticking it or clicking the cart's image column
' removes it again, with the two grids matched on the hidden product ID in column 0.
Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging
Imports FarPoint.Win

Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Initialization and Global Variables"

    ''' <summary>
    ''' Order matters: InitSpreads creates fpDefaultFont, which LoadMainCategories assigns to the
    ''' category grid's default style, so reversing the calls would give that grid a Nothing font.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitSpreads()
        LoadMainCategories()
    End Sub


#End Region
#Region "Spreads Loading and Population"
    ''' <summary>
    ''' One header cell type is reused for every column-header cell of the wine list on each
    ''' LoadWines call.
    ''' </summary>
    Dim BurgandyGradientHeader As New BurgandyGradientHeader

    ''' <summary>
    ''' Created in LoadMainCategories and reused by LoadSubCategories and LoadRegions. Those two are
    ''' reached only through clicks on the earlier grids, so the instance exists by the time they
    ''' run.
    ''' </summary>
    Dim GradientHeader As GradientHeader


    Dim fpDefaultFont As Font
    Dim fpDefaultFontBold As Font
    ''' <summary>
    ''' Row height for the three category-style grids; the wine list overrides it with 50.
    ''' </summary>
    Dim fpDefaultRowHeight As Integer = 25
    Const arrowColWidth As Integer = 20
    ''' <summary>
    ''' Framed popup shape reused for every wine-list note. InitSpreads configures it once, and
    ''' fpWineList_TextTipFetch retitles, renames and moves it each time a note is shown.
    ''' </summary>
    Dim ft As New FramedTextShape

    ''' <summary>
    ''' Binds the main categories and lays the grid out as a hidden ID column 0, a visible name
    ''' column 1 and an added locked column 2 that holds the selection arrow drawn by ChangeImage.
    ''' </summary>
    Public Sub LoadMainCategories()
        Dim oCat As New valmeNia.Categories(fpWine.Config.ConnectionString)
        ' The bound table's column 0 must be the category ID, because fpMainCategories_CellClick
        ' reads that column and passes it to LoadSubCategories.
        fpMainCategories.DataSource = oCat.GetMainCategories

        With fpMainCategories
            .HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
            .VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
            .BorderStyle = BorderStyle.None

            .SelectionRenderer = New PathGradientSelectionRenderer
            .GetRootWorkbook.FocusRenderer = New NoFocusIndicatorRenderer
            ' 145 is the 125-pixel name column plus the 20-pixel arrow column, which is why both
            ' scroll bars can be set to Never.
            .Width = 145

        End With
        With fpMainCategories.ActiveSheet
            .Columns(0).Visible = False

            ' Set DefaultStyle for non-data area
            .DefaultStyle.BackColor = Color.Transparent
            .GrayAreaBackColor = Color.Transparent

            .DataAutoHeadings = False
            .ColumnHeader.Cells(0, 1).Text = "选择葡萄酒"
            ' Merges header row 0 from column 1 across 2 columns, so the caption covers the name
            ' and arrow columns and the arrow column has no header of its own.
            .Models.ColumnHeaderSpan.Add(0, 1, 1, 2)
            .Columns(1).Width = 125
            ' Inserts one column at index 2, after the bound name column. Locked together with
            ' Protect, it can't be edited by the user; only ChangeImage writes to it.
            .AddColumns(2, 1)
            .Columns(2).Locked = True
            .Columns(2).Width = 20
            .Protect = True
            ' The colours set here apply to every grid that later reuses this same GradientHeader
            ' instance.
            GradientHeader = New GradientHeader
            GradientHeader.BottomColor = Color.FromArgb(242, 242, 177)
            GradientHeader.TopColor = Color.FromArgb(188, 218, 134)

            .ColumnHeader.Cells(0, 1, 0, 2).CellType = GradientHeader
            ' Single selection keeps one highlighted row, which ChangeImage and ChangeFont mirror
            ' with the arrow and bold text.
            .OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect

            .RowHeader.Visible = False


            'Turns off the vertical grid lines. 
            Dim myGridLine As FarPoint.Win.Spread.GridLine = _
                New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)

            .VerticalGridLine = myGridLine
            .DefaultStyle.Font = fpDefaultFont
            .Rows.Default.Height = fpDefaultRowHeight

        End With
    End Sub

    ''' <summary>
    ''' Rebinds the subcategory grid for one main category. Bound column 0 holds the ID read by the
    ''' click handler and column 1 the name. An arrow column is then inserted, and each row's Notes
    ''' value becomes a note on its name cell, shown as a floating text tip.
    ''' </summary>
    Public Sub LoadSubCategories(ByVal mainCategoryID As Integer)
        Dim oCat As New valmeNia.Categories(fpWine.Config.ConnectionString)
        Dim ds As DataTable
        Dim notes As String
        ds = oCat.GetSubCategories(mainCategoryID)
        ' Reset drops the arrow column added by the last load before rebinding.
        fpSubCategories.Reset()
        fpSubCategories.DataSource = ds

        With fpSubCategories
            .HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
            .VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
            .TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
            .BorderStyle = BorderStyle.None
            .SelectionRenderer = New PathGradientSelectionRenderer
            .GetRootWorkbook.FocusRenderer = New NoFocusIndicatorRenderer
            .Width = 168
            ' Sits directly right of the main grid: with the main grid at Left 0 and Width 145,
            ' this grid starts at 145.
            .Left = fpMainCategories.Left + fpMainCategories.Width
            .Visible = True
        End With


        With fpSubCategories.ActiveSheet
            .DefaultStyle.Font = fpDefaultFont
            .Rows.Default.Height = fpDefaultRowHeight
            .DefaultStyle.BackColor = Color.Transparent

            .Columns(0).Visible = False
            ' Hidden before the arrow column is inserted. The insertion below shifts this bound
            ' column one place to the right.
            .Columns(2).Visible = False
            .DataAutoHeadings = False
            .ColumnHeader.Cells(0, 1).Text = "选择一个类型"
            .Models.ColumnHeaderSpan.Add(0, 1, 1, 2)
            .ColumnHeader.Cells(0, 1, 0, 2).CellType = GradientHeader
            .OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
            .RowHeader.Visible = False

            ' Inserts before the last column. With three bound columns, Count - 1 is 2, so the new
            ' column lands at index 2 and the hidden bound column moves to 3. The widths set next
            ' then size the new arrow column (20) and the name column (130).
            .AddColumns(.Columns.Count - 1, 1)
            .Columns(2).Width = 20
            .Columns(1).Width = 130

            'Turns off the vertical grid lines. 
            Dim myGridLine As FarPoint.Win.Spread.GridLine = _
                New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)

            .VerticalGridLine = myGridLine

        End With
        ' With no subcategories the grid stays visible but empty, and there are no notes to
        ' attach.
        If ds.Rows.Count = 0 Then Exit Sub
        Dim intRow As Integer = 0
        For I As Integer = 0 To ds.Rows.Count - 1 Step 1
            notes = CType(ds.Rows(I)("Notes"), String)
            If notes.Trim <> "" Then
                fpSubCategories.ActiveSheet.Cells(intRow, 1).Note = CType(ds.Rows(I)("Notes"), String)
            Else
                fpSubCategories.ActiveSheet.Cells(intRow, 1).Note = String.Empty
            End If
            intRow += 1
        Next

    End Sub

    ''' <summary>
    ''' Binds the regions for a subcategory. fpRegions_CellClick reads column 0 as the country and
    ''' column 1 as the state. SetColumnMerge with -1 and Always merges equal adjacent values in
    ''' every column, so consecutive rows for the same country show as one tall cell.
    ''' </summary>
    Public Sub LoadRegions(ByVal subCategoryID As Integer)
        Dim oVendor As New valmeNia.Vendors(fpWine.Config.ConnectionString)
        fpRegions.DataSource = oVendor.GetRegionbySubCategoryID(subCategoryID)

        With fpRegions
            .HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
            .VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
            .BorderStyle = BorderStyle.None
            .SelectionRenderer = New PathGradientSelectionRenderer
            .GetRootWorkbook.FocusRenderer = New NoFocusIndicatorRenderer
            ' Chains after the subcategory grid: with that grid at 145 and 168 wide, the regions
            ' start at 313.
            .Left = fpSubCategories.Left + fpSubCategories.Width
            .Visible = True
        End With

        With fpRegions.ActiveSheet
            .DefaultStyle.Font = fpDefaultFont
            .Rows.Default.Height = fpDefaultRowHeight
            .DefaultStyle.BackColor = Color.Transparent
            .SetColumnMerge(-1, FarPoint.Win.Spread.Model.MergePolicy.Always)
            .OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
            .RowHeader.Visible = False
            .DataAutoHeadings = False
            .ColumnHeader.Cells(0, 0).Text = "选择一个区域"
            ' One caption spans both bound columns. There is no arrow column here, so
            ' fpRegions_LeaveCell changes only the font.
            .Models.ColumnHeaderSpan.Add(0, 0, 1, 2)
            .ColumnHeader.Cells(0, 0, 0, 1).CellType = GradientHeader
            .Columns(0).Width = 100
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds the wine list for one subcategory and region. After the two inserted columns the
    ''' layout is: 0 hidden ID, 1 image, 2 hidden, 3 winery, 4 label, 5 hidden, 6 vintage, 7 price,
    ''' 8 stock, 9 hidden, 10 Order checkbox. fpWineList_ButtonClicked and fpCart_CellClick both
    ''' depend on these indexes.
    ''' </summary>
    Public Sub LoadWines(ByVal subCategoryID As Integer, ByVal country As String, ByVal state As String)
        lbInfo.Visible = True
        With fpWineList
            ' Reset clears the columns inserted by the previous load, so repeated Columns.Add
            ' calls don't pile up.
            .Reset()
            .HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
            .VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
            .TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
            .Visible = True
        End With

        Dim oProduct As New valmeNia.Products(fpWine.Config.ConnectionString)

        Dim ds As DataTable
        Dim description As String
        ' Description and ImageLink are read by column name further down, so their positions in
        ' the table don't matter.
        ds = oProduct.GetProductsbySubCategoryIDandRegion(subCategoryID, country, state)
        fpWineList.DataSource = ds
        With fpWineList.ActiveSheet
            .DefaultStyle.Font = fpDefaultFont
            .DataAutoHeadings = False

            ' Rows are 50 pixels high to hold the wrapped winery and label text next to the wine
            ' image.
            .Rows.Default.Height = 50
            .Columns(0).Visible = False
            ' Inserting at 1 shifts every bound column after the ID one place right. The indexes
            ' below already count that shift.
            .Columns.Add(1, 1)
            .Columns(1).Label = " "
            .Columns(1).CellType = New FarPoint.Win.Spread.CellType.ImageCellType
            .Columns(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns(1).Width = 40
            .Columns(2).Visible = False
            .Columns(3).Width = 130
            .Columns(3).Label = "Winery"
            'Wraps Text to next line
            Dim myCellType As New FarPoint.Win.Spread.CellType.GeneralCellType
            myCellType.WordWrap = True
            .Columns(3).CellType = myCellType
            .Columns(4).Width = 160
            .Columns(4).Label = "Label"
            .Columns(4).CellType = myCellType
            .Columns(5).Visible = False
            .Columns(6).Width = 50
            .Columns(6).Label = "Vintage"
            .Columns(7).Width = 80
            .Columns(7).Label = "Price"
            .Columns(8).Width = 50
            .Columns(8).Label = "Stock"
            .Columns(9).Visible = False

            ' Inserted after the last labelled column. Its checkbox cells fire
            ' fpWineList_ButtonClicked when toggled.
            .Columns.Add(10, 1)
            .Columns(10).Label = "Order"
            .Columns(10).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
            .Columns(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .Columns(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            ' Set DefaultStyle for non-data area
            .DefaultStyle.BackColor = Color.Transparent
            .GrayAreaBackColor = Color.Transparent
            .RowHeader.Visible = False

            ' Covers columns 0 through Count - 1, so the two inserted columns get the header style
            ' too.
            .ColumnHeader.Cells(0, 0, 0, .Columns.Count - 1).CellType = BurgandyGradientHeader

        End With
        ' With no wines there is nothing to describe or to re-tick from the cart.
        If ds.Rows.Count = 0 Then Exit Sub

        Dim intRow As Integer = 0
        ' A row with a nonblank Description gets that text as a note on its label cell, shown
        ' through the popup in fpWineList_TextTipFetch. It also gets an image loaded from the
        ' embedded resource "fpWine." plus its ImageLink. A row with a blank description gets
        ' neither.
        For j As Integer = 0 To ds.Rows.Count - 1 Step 1
            description = CType(ds.Rows(j)("Description"), String)
            If description.Trim <> "" Then
                fpWineList.ActiveSheet.Cells(intRow, 4).Note = CType(ds.Rows(j)("Description"), String)
                Dim oStream As System.IO.Stream
                oStream = Me.GetType().Assembly.GetManifestResourceStream("fpWine." & (ds.Rows(j)("ImageLink")))
                fpWineList.ActiveSheet.Cells(intRow, 1).Value = System.Drawing.Image.FromStream(oStream)
            End If
            intRow += 1
        Next

        ' Re-ticks Order for wines already in the cart by comparing each wine's column 0 ID with
        ' every cart row's column 0 up to the last row with data. For example, 12 wines against a
        ' last cart row of 3 makes 12 × 4 = 48 comparisons.
        Dim intWineRowCount As Integer = fpWineList.ActiveSheet.Rows.Count
        Dim LastRow As Integer = fpCart.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
        For intWine As Integer = 0 To intWineRowCount - 1
            For intOrder As Integer = 0 To LastRow
                If fpCart.ActiveSheet.Cells(intOrder, 0).Value = fpWineList.ActiveSheet.Cells(intWine, 0).Value Then
                    fpWineList.ActiveSheet.Cells(intWine, 10).Value = True
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Creates the shared fonts first, because InitCart assigns fpDefaultFont to the cart. It then
    ''' sets up the cart and image grids and finally the popup frame shape.
    ''' </summary>
    Public Sub InitSpreads()
        fpDefaultFont = New Font("Papyrus", 10, FontStyle.Regular)
        fpDefaultFontBold = New Font("Papyrus", 9, FontStyle.Bold)
        InitCart()
        InitImageSpreads()


        With ft
            .Name = "popupframe"

            Dim oStream As System.IO.Stream
            oStream = Me.GetType().Assembly.GetManifestResourceStream("fpWine.wineborder.jpg")
            Dim borderImage As System.Drawing.Image = System.Drawing.Image.FromStream(oStream)
            .BackgroundImage = New FarPoint.Win.Picture(borderImage, FarPoint.Win.RenderStyle.Normal, Color.White, 40)

            ' Sizing is turned off and the shape takes the border image's width and height, so the
            ' popup always matches that image.
            .CanSize = FarPoint.Win.Spread.DrawingSpace.Sizing.None
            .Width = borderImage.Width
            .Height = borderImage.Height

            .Border = Nothing
            .CanRotate = False
            .Left = 0
            .Top = 0

            ' Set the thickness of any line to zero so there is no borderline. 
            .ShapeOutlineThickness = 0

            ' Change the color of the label/frame to none (transparent).
            .BackColor = Color.Transparent

            ' Only the name of the Windows Forms default control font is used, at 8 points.
            .Font = New Font(DefaultFont.Name, 8, FontStyle.Regular)
            .ForeColor = Color.Black

        End With

    End Sub

    ''' <summary>
    ''' Sets up the decorative and navigation grids. fpHeader and fpSideBar are each one image cell
    ''' sized to fill its control. fpNav is one column of three rows: an image button in row 0, a
    ''' 10-pixel spacer in row 1 and a checkbox in row 2. fpNav_ButtonClicked dispatches on those
    ''' row numbers.
    ''' </summary>
    Public Sub InitImageSpreads()
        With fpHeader
            .HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
            .VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
            .Width = 706
            .Height = 77
            .EditModePermanent = True
        End With
        Dim myImageView As FarPoint.Win.Spread.SheetView = fpHeader.Sheets(0)

        myImageView.RowCount = 1
        myImageView.ColumnCount = 1
        ' The column width and row height match the control's 706 by 77 pixels, so the single
        ' image cell fills it.
        myImageView.Columns(0).Width = 706
        myImageView.Rows(0).Height = 77
        myImageView.RowHeader.Visible = False
        myImageView.ColumnHeader.Visible = False

        ' Set the cell type to image 
        myImageView.Columns(0).CellType = New FarPoint.Win.Spread.CellType.ImageCellType
        Dim appPath As String

        appPath = System.AppDomain.CurrentDomain.BaseDirectory

        Dim oStream As System.IO.Stream
        oStream = Me.GetType().Assembly.GetManifestResourceStream("fpWine.winelistheader4.jpg")
        myImageView.Cells(0, 0).Value = System.Drawing.Image.FromStream(oStream)

        ' Clears only the local reference before the variable is pointed at the next grid's sheet.
        myImageView = Nothing

        With fpSideBar
            .HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
            .VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
            .Width = 83
            .Height = 619
            .EditModePermanent = True
        End With
        myImageView = fpSideBar.Sheets(0)
        myImageView.RowCount = 1
        myImageView.ColumnCount = 1
        ' Again the cell is sized to the control, 83 by 619 pixels.
        myImageView.Columns(0).Width = 83
        myImageView.Rows(0).Height = 619

        myImageView.RowHeader.Visible = False
        myImageView.ColumnHeader.Visible = False

        ' Set the cell type to image 
        myImageView.Columns(0).CellType = New FarPoint.Win.Spread.CellType.ImageCellType

        appPath = System.AppDomain.CurrentDomain.BaseDirectory

        oStream = Me.GetType().Assembly.GetManifestResourceStream("fpWine.headgrapes.jpg")
        myImageView.Cells(0, 0).Value = System.Drawing.Image.FromStream(oStream)

        myImageView = Nothing

        With fpNav
            .HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
            .VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
            .BorderStyle = BorderStyle.None
            .EditModePermanent = True
        End With
        myImageView = fpNav.Sheets(0)
        myImageView.RowCount = 3
        myImageView.ColumnCount = 1
        myImageView.Columns(0).Width = 120
        myImageView.Rows(0).Height = 50
        myImageView.Rows(1).Height = 10

        myImageView.RowHeader.Visible = False
        myImageView.ColumnHeader.Visible = False

        myImageView.GrayAreaBackColor = Color.White

        Dim myGridLine As FarPoint.Win.Spread.GridLine = _
                    New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)
        myImageView.VerticalGridLine = myGridLine
        myImageView.HorizontalGridLine = myGridLine

        Dim btnCellType As New FarPoint.Win.Spread.CellType.ButtonCellType

        appPath = System.AppDomain.CurrentDomain.BaseDirectory

        oStream = Me.GetType().Assembly.GetManifestResourceStream("fpWine.orderbtn.jpg")
        btnCellType.Picture = System.Drawing.Image.FromStream(oStream)
        ' Only cell (0,0) becomes a button, and its picture is the embedded order image.
        myImageView.Cells(0, 0).CellType = btnCellType

        Dim chkcellType As New FarPoint.Win.Spread.CellType.CheckBoxCellType
        chkcellType.Caption = "显示 Spread"
        ' Ticking this row-2 checkbox toggles every grid's headers through fpNav_ButtonClicked and
        ' ShowHideSpreads.
        myImageView.Cells(2, 0).CellType = chkcellType

        myImageView = Nothing


    End Sub

    ''' <summary>
    ''' Shapes the cart into four columns with no headers or grid lines: 0 hidden product ID, 1 a
    ''' 16-pixel image column for the delete icon, 2 the label and vintage text, and 3 the price.
    ''' </summary>
    Public Sub InitCart()

        With fpCart
            .HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
            .VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        End With


        With fpCart.ActiveSheet
            .RowHeader.Visible = False
            .ColumnHeader.Visible = False
            .Columns.Count = 4
            .Columns(0).Visible = False
            .Columns(1).Width = 16
            .Columns(2).Width = 300
            .Columns(3).Width = 50


            .Columns(1).CellType = New FarPoint.Win.Spread.CellType.ImageCellType
            .DefaultStyle.BackColor = Color.Transparent
            .GrayAreaBackColor = Color.Transparent

            .DefaultStyle.ForeColor = Color.DarkRed
            Dim myGridLine As FarPoint.Win.Spread.GridLine = _
                New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.None)

            .VerticalGridLine = myGridLine
            .HorizontalGridLine = myGridLine
            .DefaultStyle.Font = fpDefaultFont
        End With

    End Sub

#End Region
#Region "SpreadEvents"
    Private Sub fpMainCategories_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles fpMainCategories.CellClick
        ' Header clicks are ignored. Column 0 holds the main category ID, converted late-bound to
        ' the Integer parameter.
        If Not e.ColumnHeader Then
            LoadSubCategories(fpMainCategories.ActiveSheet.Cells(e.Row, 0).Value)

        End If
    End Sub

    Private Sub fpSubCategories_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles fpSubCategories.CellClick
        If Not e.ColumnHeader Then
            LoadRegions(fpSubCategories.ActiveSheet.Cells(e.Row, 0).Value)
        End If
    End Sub

    Private Sub fpRegions_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles fpRegions.CellClick
        If Not e.ColumnHeader Then


            ' The subcategory comes from the subcategory grid's active row, not from this click,
            ' so the wine list follows whichever subcategory is currently selected. The clicked
            ' region row supplies the country from column 0 and the state from column 1.
            LoadWines(fpSubCategories.ActiveSheet.Cells(fpSubCategories.ActiveSheet.ActiveRowIndex, 0).Value, _
                fpRegions.ActiveSheet.Cells(e.Row, 0).Value, fpRegions.ActiveSheet.Cells(e.Row, 1).Value)
        End If
    End Sub

    Private Sub fpMainCategories_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpMainCategories.LeaveCell
        ' e.Row is the row being left and e.NewRow the row being entered.
        ChangeImage(fpMainCategories.ActiveSheet, e.Row, e.NewRow)
    End Sub

    ''' <summary>
    ''' Moves the arrow image in column 2 from oldRow to newRow, then bolds column 1 via ChangeFont.
    ''' The old cell is cleared before the new one is set, so when oldRow equals newRow (moving
    ''' between columns on the same row) the arrow stays. It is used only for the two grids that
    ''' have an arrow column at index 2.
    ''' </summary>
    Public Sub ChangeImage(ByVal sv As FarPoint.Win.Spread.SheetView, ByVal oldRow As Integer, ByVal newRow As Integer)
        Dim imgType As New FarPoint.Win.Spread.CellType.ImageCellType

        ' Appending the picture
        Dim oStream As System.IO.Stream
        oStream = Me.GetType().Assembly.GetManifestResourceStream("fpWine.arrowsm.jpg")
        sv.Cells(oldRow, 2).CellType = Nothing
        sv.Cells(oldRow, 2).Value = Nothing
        sv.Cells(newRow, 2).CellType = imgType
        sv.Cells(newRow, 2).Value = System.Drawing.Image.FromStream(oStream)

        ChangeFont(sv, oldRow, newRow, 1)
    End Sub

    ''' <summary>
    ''' Reads the composite style resolved from the defaults for each cell and swaps in a font with
    ''' the same name and size but Regular or Bold. It then stores the result as that cell's direct
    ''' style. The old row is handled first, so if both rows are the same the cell ends up bold; for
    ''' example, leaving row 2 for row 5 leaves row 2 regular 10-point and row 5 bold 10-point.
    ''' </summary>
    Public Sub ChangeFont(ByVal sv As FarPoint.Win.Spread.SheetView, ByVal oldRow As Integer, ByVal newRow As Integer, ByVal col As Integer)
        Dim tmp As FarPoint.Win.Spread.StyleInfo
        tmp = sv.Models.Style.GetCompositeInfo(oldRow, col, -1, Nothing)

        tmp.Font = New Font(tmp.Font.Name, tmp.Font.Size, FontStyle.Regular)

        sv.Models.Style.SetDirectInfo(oldRow, col, tmp)

        ' newRow
        tmp = sv.Models.Style.GetCompositeInfo(newRow, col, -1, Nothing)
        tmp.Font = New Font(tmp.Font.Name, tmp.Font.Size, FontStyle.Bold)

        sv.Models.Style.SetDirectInfo(newRow, col, tmp)
    End Sub

    Private Sub fpSubCategories_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpSubCategories.LeaveCell
        ChangeImage(fpSubCategories.ActiveSheet, e.Row, e.NewRow)
    End Sub

    ''' <summary>
    ''' Replaces the standard note tip with the framed shape. It removes the first shape already on
    ''' the sheet, gives ft the note text and a fresh name built from the current tick count, and
    ''' places it at the mouse position in client coordinates. That position is raised by the column
    ''' header height. ShowTip = False then suppresses the built-in tip.
    ''' </summary>
    Private Sub fpWineList_TextTipFetch(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles fpWineList.TextTipFetch
        If e.FetchCellNote Then
            If fpWineList.ActiveSheet.DrawingContainer.ContainedObjects.Count > 0 Then
                Dim oShape As FarPoint.Win.Spread.DrawingSpace.PSShape = fpWineList.ActiveSheet.DrawingContainer.ContainedObjects(0)
                fpWineList.ActiveSheet.RemoveShape(oShape.Name)
            End If
            ft.Text = e.TipText
            ft.Name = "wine" & Date.Now.Ticks.ToString
            ft.Left = fpWineList.PointToClient(System.Windows.Forms.Control.MousePosition).X
            ft.Top = fpWineList.PointToClient(System.Windows.Forms.Control.MousePosition).Y - fpWineList.ActiveSheet.ColumnHeader.Rows(0).Height
            fpWineList.ActiveSheet.AddShape(ft)
            e.ShowTip = False
        End If
    End Sub

    Private Sub fpRegions_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles fpRegions.LeaveCell
        ' Regions have no arrow column, so only the font in column 1 changes.
        ChangeFont(fpRegions.ActiveSheet, e.Row, e.NewRow, 1)
    End Sub

    Private Sub fpWineList_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles fpWineList.ButtonClicked
        ' Tests the Order cell's value. When it is False, every cart row with this wine's product
        ' ID is removed. When it is True, the cart, its label and fpNav are made visible on the
        ' first order, and then a cart row is appended.
        If fpWineList.ActiveSheet.Cells(e.Row, e.Column).Value = False Then
            Dim intRow As Integer
            Dim targetProductID As String
            targetProductID = fpWineList.ActiveSheet.Cells(e.Row, 0).Value
            Dim lastrow As Integer = fpCart.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
            With fpCart.ActiveSheet
                For intRow = 0 To lastrow Step 1
                    If .Cells(intRow, 0).Value = targetProductID Then
                        fpCart.ActiveSheet.RemoveRows(intRow, 1)
                    End If
                Next
            End With
        Else
            If fpCart.Visible = False Then
                lbCart.Visible = True
                fpCart.Visible = True
                fpNav.Visible = True

            End If

            Dim appPath As String
            With fpCart.ActiveSheet
                Dim intNewRow As Integer
                ' NonEmptyRowCount serves as the next free row. With rows 0 to 2 filled, the new
                ' wine goes into row 3, because RemoveRows shifts later rows up and keeps the
                ' filled rows contiguous.
                intNewRow = .NonEmptyRowCount
                .Cells(intNewRow, 0).Text = fpWineList.ActiveSheet.Cells(e.Row, 0).Text
                appPath = System.AppDomain.CurrentDomain.BaseDirectory
                Dim oStream As System.IO.Stream
                oStream = Me.GetType().Assembly.GetManifestResourceStream("fpWine.delete.gif")
                .Cells(intNewRow, 1).Value = System.Drawing.Image.FromStream(oStream)
                ' The cart line shows the label text, " - " and the vintage text; column 3 takes
                ' the price.
                .Cells(intNewRow, 2).Text = fpWineList.ActiveSheet.Cells(e.Row, 4).Text & " - " & fpWineList.ActiveSheet.Cells(e.Row, 6).Text
                .Cells(intNewRow, 3).Text = fpWineList.ActiveSheet.Cells(e.Row, 7).Text
            End With
        End If
    End Sub


    ''' <summary>
    ''' Toggles the headers of every grid together. Only row headers are switched on the category,
    ''' region and wine grids, so their captioned column headers stay visible.
    ''' </summary>
    Private Sub ShowHideSpreads(ByVal myVisible As Boolean)
        ' The header is the column header/row header
        fpCart.ActiveSheet.ColumnHeader.Visible = myVisible
        fpCart.ActiveSheet.RowHeader.Visible = myVisible
        fpMainCategories.ActiveSheet.RowHeader.Visible = myVisible
        fpRegions.ActiveSheet.RowHeader.Visible = myVisible
        fpSubCategories.ActiveSheet.RowHeader.Visible = myVisible
        fpWineList.ActiveSheet.RowHeader.Visible = myVisible

        fpSideBar.ActiveSheet.ColumnHeader.Visible = myVisible
        fpSideBar.ActiveSheet.RowHeader.Visible = myVisible
        fpHeader.ActiveSheet.ColumnHeader.Visible = myVisible
        fpHeader.ActiveSheet.RowHeader.Visible = myVisible
        fpNav.ActiveSheet.ColumnHeader.Visible = myVisible
        fpNav.ActiveSheet.RowHeader.Visible = myVisible

    End Sub
    Private Sub fpCart_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles fpCart.CellClick
        ' Column 1 holds the delete icon. The product ID is read before the row is removed, then
        ' the matching wine's Order box is unticked so the list and the cart stay in step.
        If e.Column = 1 Then
            Dim targetProductID As String
            targetProductID = fpCart.ActiveSheet.Cells(e.Row, 0).Value
            Dim lastrow As Integer = fpWineList.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
            Dim intRow As Integer
            With fpWineList.ActiveSheet
                For intRow = 0 To lastrow Step 1
                    If .Cells(intRow, 0).Value = targetProductID And _
                        .Cells(intRow, 10).Value = True Then

                        .Cells(intRow, 10).Value = False
                    End If
                Next
            End With
            fpCart.ActiveSheet.RemoveRows(e.Row, 1)
        End If
    End Sub
    Private Sub fpNav_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles fpNav.ButtonClicked
        ' Row 0 is the order image button, which shows a confirmation message. Row 2 is the
        ' checkbox, whose value after the click decides whether headers are shown or hidden.
        If e.Row = 0 Then
            Dim strBuilder As String
            strBuilder = "谢谢!" & ControlChars.NewLine & ControlChars.NewLine & "我们会立刻为您提供产品。"
            MessageBox.Show(strBuilder, "订单已接受!", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf e.Row = 2 Then

            If fpNav.ActiveSheet.Cells(e.Row, 0).Value = True Then
                ShowHideSpreads(True)

            Else
                ShowHideSpreads(False)
            End If
        End If

    End Sub
#End Region
End Class
