' Builds a demo grid form on the Spread control: a styled sheet with four gradient-painted header
' rows, 20 rows of typed cells filled from a fixed table, a summed total row, and a second
' viewport. Form1_Load runs InitSpread, InitHeaders and AddSampleData in that order, because each
' step relies on the header row count, column count and row count set before it. A trackbar and a
' checkbox then rewrite the alpha channel of the background colours of every sheet held in
' svCollection, and turn a background image on or off, so the image can show through the cells.
' Clicking a product cell opens a modal popupspread built from two other values in that row.
' GradientTextCellType replaces the normal text painting of the header cells with a vertical
' two-colour gradient and horizontally centred text.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports System.Drawing.Drawing2D

Public Class Form1

    ''' <summary>
    ''' Reassigned once per header row in InitSpread, so after setup it holds the row 3 painter.
    ''' </summary>
    Private GradientCellType As GradientTextCellType
    Dim sv As New SheetView
    ''' <summary>
    ''' Sheets whose colours the opacity and image handlers rewrite; InitSpread adds only the sheet
    ''' active at setup, so the other two sheets are not retinted.
    ''' </summary>
    Dim svCollection As New ArrayList(10)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The three setup calls must keep this order: the header spans need 10 columns and 4 header
    ''' rows, and the data fill needs 20 rows.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitSpread()
        InitHeaders()
        AddSampleData()

        ' The range must be set before Value, because a TrackBar rejects a Value outside
        ' Minimum..Maximum.
        tbrOpacity.Minimum = 1
        tbrOpacity.Maximum = 255

        tbrOpacity.Value = 225
        chkImage.Checked = True

    End Sub


#Region "Initialization / Setup Methods"
    ''' <summary>
    ''' Sets header row count, header gradients, row and corner colours, sheet count, alternating
    ''' row colours and sizes, then registers the active sheet for the opacity handler.
    ''' </summary>
    Public Sub InitSpread()

        'Set some general settings for our sheet/spread

        'Set 4 Column Headers
        Me.FpSpread1.ActiveSheet.ColumnHeader.RowCount = 4

        'Instantiate the old version of Column Header style and apply to the first row.
        Me.GradientCellType = New GradientTextCellType
        ' Each header row gets a fresh painter with its own top and bottom colours across columns
        ' 0 to 25, which is more than the 10 columns set below.
        Me.GradientCellType.TopColor = Color.FromArgb(135, 183, 249)
        Me.GradientCellType.BottomColor = Color.FromArgb(128, 171, 250)

        'Apply the style to row 0 starting in column 0 through column 25
        Me.FpSpread1.ActiveSheet.ColumnHeader.Cells(0, 0, 0, 25).CellType = Me.GradientCellType

        'Style the remaining rows of the Column Header
        Me.GradientCellType = New GradientTextCellType
        Me.GradientCellType.TopColor = Color.White
        Me.GradientCellType.BottomColor = Color.FromArgb(183, 189, 222)
        Me.FpSpread1.ActiveSheet.ColumnHeader.Cells(1, 0, 1, 25).CellType = Me.GradientCellType

        Me.GradientCellType = New GradientTextCellType
        Me.GradientCellType.TopColor = Color.FromArgb(221, 236, 254)
        Me.GradientCellType.BottomColor = Color.FromArgb(129, 169, 226)
        Me.FpSpread1.ActiveSheet.ColumnHeader.Cells(2, 0, 2, 25).CellType = Me.GradientCellType

        Me.GradientCellType = New GradientTextCellType
        Me.GradientCellType.TopColor = Color.FromArgb(89, 135, 214)
        Me.GradientCellType.BottomColor = Color.FromArgb(0, 45, 150)
        Me.FpSpread1.ActiveSheet.ColumnHeader.Cells(3, 0, 3, 25).CellType = Me.GradientCellType
        ' Row 3 has the darkest gradient, so its text is switched to white to stay readable.
        Me.FpSpread1.ActiveSheet.ColumnHeader.Cells(3, 0, 3, 25).ForeColor = Color.White


        'Give the Row Headers a new color using the Range property to apply to multiple cells at one time
        Me.FpSpread1.ActiveSheet.RowHeader.Cells(0, 0, 25, 0).BackColor = Color.FromArgb(132, 177, 250)
        ' The corner cell matches the row headers, so the left edge has a single colour.
        Me.FpSpread1.ActiveSheet.SheetCornerStyle.BackColor = Color.FromArgb(132, 177, 250)

        'Set a sheet count of 3
        Me.FpSpread1.Sheets.Count = 3

        'Continued setup for the Sheet - using With block for make code cleaner
        With FpSpread1.ActiveSheet
            ' These colours start fully opaque; the trackbar later keeps their RGB and replaces
            ' only their alpha.
            .AlternatingRows(0).BackColor = Color.GhostWhite
            .AlternatingRows(1).BackColor = Color.Gainsboro

            ' A transparent gray area lets the control's background image show beyond the last row
            ' and column.
            .GrayAreaBackColor = Color.Transparent

            'Set the column count
            .ColumnCount = 10
            'Add some rows for data
            .RowCount = 20
            .Rows.Default.Height = 30


            .DefaultStyle.Font = New Font("MS Sans Serif", 10, FontStyle.Regular)

        End With

        ' Only the sheet active at this point is collected, so opacity changes reach this sheet
        ' alone.
        svCollection.Add(Me.FpSpread1.ActiveSheet)


        ' some tweaking for the TabStrips - Getting it to blend with the Spread background 
        Me.FpSpread1.TabStrip(0).BackColor = Color.FromKnownColor(KnownColor.Control)
        Me.FpSpread1.TabStrip(1).BackColor = Color.FromKnownColor(KnownColor.Control)
        Me.FpSpread1.TabStrip(2).BackColor = Color.FromKnownColor(KnownColor.Control)

    End Sub

#End Region

#Region "Event Handling Functions"

    ''' <summary>
    ''' For each collected sheet, rebuilds each background colour with the trackbar value as alpha
    ''' and the old R, G and B. At 225, GhostWhite (248,248,255) becomes ARGB(225,248,248,255).
    ''' Running it again only replaces alpha, so repeated calls do not drift the colour.
    ''' </summary>
    Private Sub tbrOpacity_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrOpacity.ValueChanged
        Dim currentSheet As SheetView


        For Each currentSheet In svCollection
            currentSheet.DefaultStyle.BackColor = Color.FromArgb(tbrOpacity.Value, currentSheet.DefaultStyle.BackColor.R, currentSheet.DefaultStyle.BackColor.G, currentSheet.DefaultStyle.BackColor.B)
            currentSheet.AlternatingRows(0).BackColor = Color.FromArgb(tbrOpacity.Value, currentSheet.AlternatingRows(0).BackColor.R, currentSheet.AlternatingRows(0).BackColor.G, currentSheet.AlternatingRows(0).BackColor.B)
            currentSheet.AlternatingRows(1).BackColor = Color.FromArgb(tbrOpacity.Value, currentSheet.AlternatingRows(1).BackColor.R, currentSheet.AlternatingRows(1).BackColor.G, currentSheet.AlternatingRows(1).BackColor.B)
            ' Header row 0 is retinted over columns 0 to ColumnCount-1, which is 0 to 9 here.
            ' GradientTextCellType fills from its own two colours and does not read
            ' appearance.BackColor.
            currentSheet.ColumnHeader.Cells(0, 0, 0, currentSheet.ColumnCount - 1).BackColor = Color.FromArgb(tbrOpacity.Value, currentSheet.ColumnHeader.Cells(0, 0, 0, currentSheet.ColumnCount - 1).BackColor.R, currentSheet.ColumnHeader.Cells(0, 0, 0, currentSheet.ColumnCount - 1).BackColor.G, currentSheet.ColumnHeader.Cells(0, 0, 0, currentSheet.ColumnCount - 1).BackColor.B)
        Next
    End Sub

    ''' <summary>
    ''' Checking reapplies the current trackbar alpha so the cells turn translucent over the image.
    ''' Unchecking removes only the image and leaves the alpha as it is.
    ''' </summary>
    Private Sub chkImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkImage.CheckedChanged
        Dim currentSheet As SheetView

        If chkImage.Checked = True Then
            FpSpread1.BackgroundImage = PictureBox2.Image
            For Each currentSheet In svCollection
                currentSheet.DefaultStyle.BackColor = Color.FromArgb(tbrOpacity.Value, currentSheet.DefaultStyle.BackColor.R, currentSheet.DefaultStyle.BackColor.G, currentSheet.DefaultStyle.BackColor.B)

                currentSheet.AlternatingRows(0).BackColor = Color.FromArgb(tbrOpacity.Value, currentSheet.AlternatingRows(0).BackColor.R, currentSheet.AlternatingRows(0).BackColor.G, currentSheet.AlternatingRows(0).BackColor.B)
                currentSheet.AlternatingRows(1).BackColor = Color.FromArgb(tbrOpacity.Value, currentSheet.AlternatingRows(1).BackColor.R, currentSheet.AlternatingRows(1).BackColor.G, currentSheet.AlternatingRows(1).BackColor.B)
                currentSheet.ColumnHeader.Cells(0, 0, 0, currentSheet.ColumnCount - 1).BackColor = Color.FromArgb(tbrOpacity.Value, currentSheet.ColumnHeader.Cells(0, 0, 0, currentSheet.ColumnCount - 1).BackColor.R, currentSheet.ColumnHeader.Cells(0, 0, 0, currentSheet.ColumnCount - 1).BackColor.G, currentSheet.ColumnHeader.Cells(0, 0, 0, currentSheet.ColumnCount - 1).BackColor.B)
            Next
        Else
            FpSpread1.BackgroundImage = Nothing
        End If

    End Sub

#End Region

#Region "Helper Functions to Setup Spread"
    ''' <summary>
    ''' Relies on InitSpread having set 4 header rows and 10 columns, since the spans and labels use
    ''' those counts.
    ''' </summary>
    Public Sub InitHeaders()
        With FpSpread1.ActiveSheet

            'Set a span in the column headers for formatting
            .Models.ColumnHeaderSpan.Add(0, 0, 1, .ColumnCount)
            ' Row 1 is split into two labelled groups: columns 0 to 5 and columns from 6 onward.
            .Models.ColumnHeaderSpan.Add(1, 0, 1, 6)
            .Models.ColumnHeaderSpan.Add(1, 6, 1, 5)
            ' Row 2 spans the full width and is set to 10 pixels high below, so it acts as a thin
            ' separator band.
            .Models.ColumnHeaderSpan.Add(2, 0, 1, .ColumnCount)

            With .ColumnHeader.Cells(0, 0)
                .Text = "详细清单"
                .Font = New Font("MS Sans Serif", 14, FontStyle.Bold)
                .Row.Height = 30
                .ForeColor = Color.White
            End With

            With .ColumnHeader.Cells(1, 0)
                .Text = "产品"
                .Font = New Font("MS Sans Serif", 12, FontStyle.Regular)
            End With

            With .ColumnHeader.Cells(1, 6)
                .Text = "Supplier"
                .Font = New Font("MS Sans Serif", 12, FontStyle.Regular)
            End With

            With .ColumnHeader.Cells(2, 0)
                .Row.Height = 10
            End With
            'Now add the names of our column headers
            With .ColumnHeader
                ' Row 3 labels each data column in order; the cell types set in AddSampleData give
                ' these columns their editors.
                .Cells(3, 0, 3, FpSpread1.ActiveSheet.ColumnCount - 1).Font = New Font("MS Sans Serif", 10, FontStyle.Regular)
                .Cells(3, 0).Text = " "
                .Cells(3, 1).Text = "产品"
                .Cells(3, 2).Text = "储备"
                .Cells(3, 3).Text = "数量"
                .Cells(3, 4).Text = "单位价格"
                .Cells(3, 5).Text = "颜色"
                .Cells(3, 6).Text = "联系"
                .Cells(3, 7).Text = "在线"

                .Cells(3, 8).Text = "电话"
                .Cells(3, 9).Text = "订单日期"
            End With

        End With
    End Sub

    ''' <summary>
    ''' Loads three flag images from embedded resources, assigns a cell type and width to each
    ''' column, fills 16 rows from GetData, marks three rows red, adds a border and a total row,
    ''' then splits the view.
    ''' </summary>
    Public Sub AddSampleData()


        Dim i As Integer

        'The flag Jpg files were inserted as resources into the project
        'The BackgroundImage is then set for each cell using these resources

        Dim up As IO.Stream = Me.GetType.Assembly.GetManifestResourceStream("Screenshot.flag_green.jpg")
        ' Each resource name must match the embedded manifest name exactly.
        Dim pic1 As Bitmap = New Bitmap(up)
        up = Me.GetType.Assembly.GetManifestResourceStream("Screenshot.flag_blue.jpg")
        Dim pic2 As Bitmap = New Bitmap(up)
        up = Me.GetType.Assembly.GetManifestResourceStream("Screenshot.flag_red.jpg")
        Dim pic3 As Bitmap = New Bitmap(up)

        Dim CellType1 As New GeneralCellType
        CellType1.BackgroundImage = New FarPoint.Win.Picture(pic1, FarPoint.Win.RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)
        Dim CellType2 As New GeneralCellType
        CellType2.BackgroundImage = New FarPoint.Win.Picture(pic2, FarPoint.Win.RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)
        Dim CellType3 As New GeneralCellType
        CellType3.BackgroundImage = New FarPoint.Win.Picture(pic3, FarPoint.Win.RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)

        With FpSpread1.ActiveSheet
            ' Flags rotate by row index mod 3: rows 0, 3, …, 18 green, rows 1, 4, …, 19 blue, rows
            ' 2, 5, …, 17 red. Row 19 is later reset to a plain cell type by the total-row step.
            For i = 0 To .RowCount - 1 Step 3
                .Cells(i, 0).CellType = CellType1
            Next i
            For i = 1 To .RowCount - 1 Step 3
                .Cells(i, 0).CellType = CellType2
            Next i
            For i = 2 To .RowCount - 1 Step 3
                .Cells(i, 0).CellType = CellType3
            Next i
        End With

        With FpSpread1.ActiveSheet

            'Add some columns to keep Image column wider
            .Columns(0).Width = 30

            'Now let's resize the column widths a little
            .Columns(1).HorizontalAlignment = CellHorizontalAlignment.Left
            .Columns(1).VerticalAlignment = CellVerticalAlignment.Center

            'Apply the font style for the whole column
            .Cells(0, 1, .RowCount - 1, 1).Font = New Font("MS Sans Serif", 10, FontStyle.Bold)
            .Columns(1).Width = 220

            .Columns(2).HorizontalAlignment = CellHorizontalAlignment.Center
            .Columns(2).VerticalAlignment = CellVerticalAlignment.Center
            .Cells(0, 2, .RowCount - 1, 2).CellType = New CheckBoxCellType
            .Columns(2).Width = 42

            'Specify the CellType for column 3, and set the alignment of the data
            .Columns(3).VerticalAlignment = CellVerticalAlignment.Center
            Dim myCellType As New NumberCellType
            ' With zero decimal places and spin buttons, quantities stay whole numbers; the total
            ' formula sums this column.
            myCellType.SpinButton = True
            myCellType.DecimalPlaces = 0
            .Cells(0, 3, .RowCount - 1, 3).CellType = myCellType
            .Columns(3).Width = 35

            'Specify the CellType for column 4 and also  set the alignment of the data
            .Columns(4).VerticalAlignment = CellVerticalAlignment.Center
            Dim myCurrencyCellType As New CurrencyCellType
            .Cells(0, 4, .RowCount - 1, 4).CellType = myCurrencyCellType
            .Columns(4).Width = 66

            'Specify the CellType for column 5 and set the data alignment
            .Columns(5).VerticalAlignment = CellVerticalAlignment.Center
            Dim myMultiOptionCellType As New MultiOptionCellType
            ' The click handler reads this column back with CInt, so the value stored here must
            ' convert to an Integer.
            myMultiOptionCellType.Items = New String() {"Red", "Green"}
            myMultiOptionCellType.Orientation = FarPoint.Win.RadioOrientation.Horizontal
            .Cells(0, 5, .RowCount - 1, 5).CellType = myMultiOptionCellType

            'Apply a new style just to column 5
            .Cells(0, 5, .RowCount - 1, 5).Font = New Font("MS Sans Serif", 8, FontStyle.Regular)
            .Cells(0, 5, .RowCount - 1, 5).ForeColor = Color.Blue
            .Columns(5).Width = 110

            'Specify data alignment 
            'and assign a unique font style for a column of data
            'Also, specify the CellTypes and add a big more formatting in other columns
            With FpSpread1.ActiveSheet
                .Columns(6).VerticalAlignment = CellVerticalAlignment.Center
                .Cells(0, 6, .RowCount - 1, 6).Font = New Font("MS Sans Serif", 10, FontStyle.Italic)
                .Columns(6).Width = 125

                .Columns(7).VerticalAlignment = CellVerticalAlignment.Center
                Dim myLinkCell As New HyperLinkCellType
                myLinkCell.Link = "http://www.fpoint.com"
                myLinkCell.Text = "FarPoint"
                ' The link area covers the whole text: "FarPoint" has 8 characters, so this is
                ' LinkArea(0, 8).
                myLinkCell.LinkArea = New LinkArea(0, myLinkCell.Text.Length)
                .Cells(0, 7, .RowCount - 1, 7).CellType = myLinkCell
                .Columns(7).Width = 70

                .Columns(8).VerticalAlignment = CellVerticalAlignment.Center
                Dim myMaskCell As New MaskCellType
                ' The mask has ten digit slots, which matches the 3-character prefix plus the 7
                ' digits of each phone string in GetData.
                myMaskCell.Mask = "(###) ###-####"
                myMaskCell.MaskChar = "_"c
                .Cells(0, 8, .RowCount - 1, 8).CellType = myMaskCell
                .Columns(8).Width = 100
                .Cells(0, 8, .RowCount - 1, 8).Font = New Font("MS Sans Serif", 8, FontStyle.Regular)

                .Columns(9).VerticalAlignment = CellVerticalAlignment.Center
                .Columns(9).HorizontalAlignment = CellHorizontalAlignment.Center

                Dim myDateCellType As New DateTimeCellType
                myDateCellType.DateTimeFormat = DateTimeFormat.ShortDate
                .Cells(0, 9, .RowCount - 1, 9).CellType = myDateCellType
                .Columns(9).Width = 75
                .Cells(0, 9, .RowCount - 1, 9).Font = New Font("MS Sans Serif", 8, FontStyle.Regular)
            End With


            'For this example, we will use our hard-coded values from our other function called GetData() 
            Dim sampleData(5, 16) As String

            'GetData simply returns a two dimensional String array to us.
            sampleData = GetData()

            ' Only rows 0 to 15 receive data; rows 16 to 19 stay empty apart from the checkbox and
            ' the total row. The fields map to columns as 0→1, 1→4, 5→3, 3→6, 2→8 and 4→9.
            For i = 0 To 15
                'The Product Name goes in the 2nd column of the sheet
                .Cells(i, 1).Value = sampleData(0, i)
                'The UnitPrice goes in the 5th column of the sheet
                .Cells(i, 4).Value = sampleData(1, i)
                ' The quantity is converted to Integer so the SUM formula adds numbers; for
                ' example "937" becomes 937.
                .Cells(i, 3).Value = CInt(sampleData(5, i))
                .Cells(i, 6).Value = sampleData(3, i)
                .Cells(i, 8).Value = sampleData(2, i)
                ' The date is set through Text, so the date cell type parses the "m/d/yyyy"
                ' string.
                .Cells(i, 9).Text = sampleData(4, i)
            Next i


            For i = 0 To .RowCount - 1
                .Cells(i, 2).Value = True
            Next


            ' Must run after the checkbox and quantity fill, because MakeRowRed overwrites those
            ' cells with False and 0.
            MakeRowRed(1)
            MakeRowRed(4)
            MakeRowRed(10)

            ' Set Cell Note
            .Cells(0, 1).Note = "cell note"

            'Set The Complex Border on Column 6, with a black line on its left side
            Dim sideStyle As FarPoint.Win.ComplexBorderSideStyle = FarPoint.Win.ComplexBorderSideStyle.DashDotDot
            Dim borderColor As Color = Color.Black
            Dim topSide As FarPoint.Win.ComplexBorderSide = Nothing
            ' Only the left side is new; the right and bottom sides are carried over from an
            ' existing ComplexBorder when there is one, otherwise they are None, and the top side
            ' is always Nothing.
            Dim borderCells As Cell = .Cells(0, 6, .RowCount - 1, 6)
            Dim existingBorder As FarPoint.Win.ComplexBorder = CType(borderCells.Border, FarPoint.Win.ComplexBorder)
            Dim leftSide As FarPoint.Win.ComplexBorderSide = New FarPoint.Win.ComplexBorderSide(sideStyle, borderColor)
            Dim rightSide As FarPoint.Win.ComplexBorderSide
            Dim bottomSide As FarPoint.Win.ComplexBorderSide

            If IsNothing(existingBorder) Then
                rightSide = New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, borderColor)
                bottomSide = New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None, borderColor)
            Else
                rightSide = existingBorder.Right
                bottomSide = existingBorder.Bottom
            End If

            borderCells.Border = New FarPoint.Win.ComplexBorder(leftSide, topSide, rightSide, bottomSide)

            ' Set Total Row
            Dim totalRow As Integer = .RowCount - 1
            ' With RowCount 20, totalRow is 19. Every cell in it gets a plain type and empty text,
            ' which clears the flag, checkbox and other editors.
            .Rows(totalRow).BackColor = Color.Yellow
            For i = 0 To .Columns.Count - 1
                .Cells(totalRow, i).CellType = New GeneralCellType
                .Cells(totalRow, i).Text = ""
            Next i
            ' Index 19 equals totalRow only while RowCount is 20.
            .RowHeader.Cells(19, 0).Text = ">>"
            .Cells(totalRow, 1).HorizontalAlignment = CellHorizontalAlignment.Right
            .Cells(totalRow, 1).Text = "清单:"
            ' With totalRow 19 this builds "SUM(D1:D19)": column D is index 3 and rows 1 to 19 are
            ' indices 0 to 18. After rows 1, 4 and 10 are zeroed, the 16 quantities sum to 1554.
            .Cells(totalRow, 3).Formula = "SUM(D1:D" & CStr(totalRow) & ")"
        End With


        'Enable user formulas to be entered just so you can play around with them 
        'at runtime should you see fit.
        FpSpread1.AllowUserFormulas = True

        'Split the Spreadsheet into two viewports
        FpSpread1.AddViewport(1, 2)

        'Now, specify different properites for the different viewports.
        FpSpread1.SetViewportLeftColumn(1, 3)
        ' Row viewport 0 is given a fixed preferred height, and the second row viewport starts at
        ' row 19, so the total row stays on screen below the scrolling rows.
        FpSpread1.SetViewportPreferredHeight(0, 355)
        FpSpread1.SetViewportTopRow(1, 19)

    End Sub


    ''' <summary>
    ''' Returns a (5,16) string array, which gives 6 fields by 17 slots; only slots 0 to 15 are
    ''' filled. The fields are name, price, phone, contact, date and quantity, indexed 0 to 5.
    ''' </summary>
    Public Function GetData() As System.Array
        Dim strData(5, 16) As String
        ' Prepended to each seven-digit string to make the ten digits the phone mask expects.
        Dim connection As Object = "555"

        strData(0, 0) = "Chai"
        strData(0, 1) = "Chang"
        strData(0, 2) = "Aniseed Syrup"
        strData(0, 3) = "Chef Antons Cajun Seasoning"
        strData(0, 4) = "Chef Anton Gumbo Mix"
        strData(0, 5) = "Grandma's Boysenberry Spread"
        strData(0, 6) = "Uncle Bob's Organic Dried Pears"
        strData(0, 7) = "Northwoods Cranberry Sauce"
        strData(0, 8) = "Mishi Kobe Niku"
        strData(0, 9) = "Ikura"
        strData(0, 10) = "Queso Cabrales"
        strData(0, 11) = "Queso Manchego La Pastora"
        strData(0, 12) = "Konbu"
        strData(0, 13) = "Tofu"
        strData(0, 14) = "Genen Shouyu"
        strData(0, 15) = "Pavlova"

        strData(1, 0) = "13"
        strData(1, 1) = "2.6"
        strData(1, 2) = "100"
        strData(1, 3) = "19.50"
        strData(1, 4) = "8.75"
        strData(1, 5) = "1.25"
        strData(1, 6) = "36.35"
        strData(1, 7) = "18.00"
        strData(1, 8) = "213"
        strData(1, 9) = "10.35"
        strData(1, 10) = "12.43"
        strData(1, 11) = "91.95"
        strData(1, 12) = "1.25"
        strData(1, 13) = "14"
        strData(1, 14) = "17.25"
        strData(1, 15) = "3"


        strData(2, 0) = connection & "4024033"
        strData(2, 1) = connection & "4892635"
        strData(2, 2) = connection & "1084765"
        strData(2, 3) = connection & "9237645"
        strData(2, 4) = connection & "2923478"
        strData(2, 5) = connection & "2905784"
        strData(2, 6) = connection & "6943734"
        strData(2, 7) = connection & "8276364"
        strData(2, 8) = connection & "7188334"
        strData(2, 9) = connection & "1894633"
        strData(2, 10) = connection & "5189274"
        strData(2, 11) = connection & "9476123"
        strData(2, 12) = connection & "1085763"
        strData(2, 13) = connection & "4827192"
        strData(2, 14) = connection & "2947462"
        strData(2, 15) = connection & "9272105"

        strData(3, 0) = "Charlotte Cooper"
        strData(3, 1) = "Shelley Burke"
        strData(3, 2) = "Regina Murphy "
        strData(3, 3) = "Yoshi Nagase"
        strData(3, 4) = "Eliane Noz"
        strData(3, 5) = "Mayumi Ohno"
        strData(3, 6) = "Ian Devling"
        strData(3, 7) = "Peter Wilson"
        strData(3, 8) = "Lars Peterson"
        strData(3, 9) = "Carlos Diaz"
        strData(3, 10) = "Petra Winkler"
        strData(3, 11) = "Martin Bein"
        strData(3, 12) = "Sven Petersen"
        strData(3, 13) = "Elio Rossi"
        strData(3, 14) = "Beate Vileid"
        strData(3, 15) = "Cheryl Saylor"

        strData(4, 0) = "7/3/2004"
        strData(4, 1) = "8/30/2004"
        strData(4, 2) = "7/14/2004"
        strData(4, 3) = "7/6/2004"
        strData(4, 4) = "8/1/2004"
        strData(4, 5) = "8/23/2004"
        strData(4, 6) = "8/06/2004"
        strData(4, 7) = "8/12/2004"
        strData(4, 8) = "7/27/2004"
        strData(4, 9) = "7/01/2004"
        strData(4, 10) = "8/9/2004"
        strData(4, 11) = "8/7/2004"
        strData(4, 12) = "7/13/2004"
        strData(4, 13) = "7/26/2004"
        strData(4, 14) = "8/10/2004"
        strData(4, 15) = "8/12/2004"

        strData(5, 0) = "10"
        strData(5, 1) = "125"
        strData(5, 2) = "18"
        strData(5, 3) = "937"
        strData(5, 4) = "892"
        strData(5, 5) = "3"
        strData(5, 6) = "11"
        strData(5, 7) = "83"
        strData(5, 8) = "39"
        strData(5, 9) = "92"
        strData(5, 10) = "27"
        strData(5, 11) = "34"
        strData(5, 12) = "18"
        strData(5, 13) = "8"
        strData(5, 14) = "189"
        strData(5, 15) = "112"

        Return strData
    End Function

    ''' <summary>
    ''' Sets separate border drawing on the whole control, then marks columns 0 to 5 of the row with
    ''' red text and a red line border, and clears its quantity and checkbox.
    ''' </summary>
    Public Sub MakeRowRed(ByVal row As Integer)
        Me.FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Separate
        With Me.FpSpread1.ActiveSheet
            'Set the Font for Color:
            .Cells(row, 0, row, 5).ForeColor = Color.Red

            'Specify the border color to red
            .Cells(row, 0, row, 5).Border = New FarPoint.Win.LineBorder(Color.Red)

            .Cells(row, 3).Value = 0
            .Cells(row, 2).Value = False
        End With
    End Sub

    ''' <summary>
    ''' Handles only clicks in column 1. It reads column 5 as Integer and column 2 as String from
    ''' the clicked row of the first sheet, whatever sheet is active, and opens a modal dialog at
    ''' the click point in screen coordinates. CInt turns an empty column 5 cell into 0.
    ''' </summary>
    Private Sub FpSpread1_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FpSpread1.CellClick
        If e.Column = 1 Then
            Dim clickedRange As FarPoint.Win.Spread.Model.CellRange = FpSpread1.GetCellFromPixel(0, 0, e.X, e.Y)
            Dim pt As Point = Me.FpSpread1.PointToScreen(New Point(e.X, e.Y))
            Dim ps As New popupspread(CInt(e.View.Sheets(0).GetValue(e.Row, 5)), CStr(e.View.Sheets(0).GetValue(e.Row, 2)), pt)
            ps.ShowDialog()
        End If
    End Sub
#End Region

#Region "Gadients Style for Column Headers"

    ''' <summary>
    ''' Header cell type that fills the whole cell with a top-to-bottom gradient, then draws string
    ''' values centred horizontally in the foreground colour. The default colours are white to blue.
    ''' </summary>
    Public Class GradientTextCellType
        Inherits FarPoint.Win.Spread.CellType.TextCellType

        Private TopColorValue As Color
        Private BottomColorValue As Color

        Public Sub New()
            TopColorValue = Color.White
            BottomColorValue = Color.Blue
        End Sub

        Public Property TopColor() As Color
            Get
                Return TopColorValue
            End Get
            Set(ByVal Value As Color)
                TopColorValue = Value
            End Set
        End Property


        Public Property BottomColor() As Color
            Get
                Return BottomColorValue
            End Get
            Set(ByVal Value As Color)
                BottomColorValue = Value
            End Set
        End Property

        ''' <summary>
        ''' Non-string values get only the gradient fill. With no StringFormat, text is drawn from
        ''' the top of the cell rather than centred vertically.
        ''' </summary>
        Public Overrides Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)

            Dim br As Brush = New LinearGradientBrush(r, Me.TopColorValue, Me.BottomColorValue, LinearGradientMode.Vertical)
            Dim fr As Brush = New SolidBrush(appearance.ForeColor)

            g.FillRectangle(br, r)

            If TypeOf value Is String Then
                'Center the text horizontally within the cell
                Dim textRect As RectangleF = New RectangleF(CType(((r.X + r.X + r.Width) / 2) - (g.MeasureString(value.ToString, appearance.Font).Width / 2), Single), r.Y, g.MeasureString(value.ToString, appearance.Font).Width, r.Height)
                g.DrawString(CStr(value), appearance.Font, fr, textRect)
            End If

            ' Both brushes are created on every paint call, so they are disposed here.
            br.Dispose()
            fr.Dispose()
        End Sub

    End Class

#End Region

End Class
