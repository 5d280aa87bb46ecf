' Builds a demonstration grid of mixed cell types and lets four numeric controls edit the padding
' of whichever cell is active. On load the sheet is sized to 20 rows by 10 columns. CreateData
' then gives each column a cell type, width and font, fills rows 0 to 15 from the string table
' returned by GetData, and turns the last row into a yellow total row. Clicking a cell copies its
' padding into the four controls, and each control's ValueChanged handler writes its value back to
' the matching side of the active cell's padding.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports System.Reflection

Namespace SpreadWinDemoVB
Public Partial Class cellPadding

    Public Sub New()
        InitializeComponent()
        ' The handler is attached after InitializeComponent so that FpSpread1 has already been set
        ' up when AddHandler reads it.
        AddHandler Me.FpSpread1.CellClick, AddressOf Me.FpSpread1_CellClick
    End Sub

    ''' <summary>
    ''' Shows the active cell's current padding in the four controls, so edits start from the cell's
    ''' real values. Nothing is copied when the sheet has no active cell.
    ''' </summary>
    Private Sub FpSpread1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)

        If Not FpSpread1.ActiveSheet.ActiveCell Is Nothing Then
            Me.nrTop.Value = FpSpread1.ActiveSheet.ActiveCell.CellPadding.Top
            Me.nrLeft.Value = FpSpread1.ActiveSheet.ActiveCell.CellPadding.Left
            Me.nrRight.Value = FpSpread1.ActiveSheet.ActiveCell.CellPadding.Right
            Me.nrBottom.Value = FpSpread1.ActiveSheet.ActiveCell.CellPadding.Bottom
        End If
    End Sub


    Private Sub cellPadding_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' CreateData writes data rows 0 to 15 and columns 0 to 9, so the sheet must already
        ' have that many rows and columns.
        FpSpread1.ActiveSheet.Rows.Count = 20
        FpSpread1.ActiveSheet.Columns.Count = 10
        CreateData()
    End Sub

    ''' <summary>
    ''' Configures each column in turn, fills the data and then builds the total row. It reads
    ''' RowCount throughout, so its results depend on the row count set before it is called.
    ''' </summary>
    Public Sub CreateData()
        Dim i As Integer
        Dim stream As System.IO.Stream = Nothing
        ' GetManifestResourceStream returns Nothing when no embedded resource has that exact
        ' namespace-qualified name, and the Bitmap constructor then throws.
        stream = Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.flag_blue.jpg")
        Dim bmp1 As New Bitmap(stream)

        stream = Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.flag_green.jpg")
        Dim bmp2 As New Bitmap(stream)

        stream = Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.flag_red.jpg")
        Dim bmp3 As New Bitmap(stream)


        ' There is one cell type instance per flag image, and each instance is shared by every
        ' third row of column 0 below.
        Dim ct1 As New GeneralCellType
        ct1.BackgroundImage = New Picture(bmp1, RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)
        Dim ct2 As New GeneralCellType
        ct2.BackgroundImage = New Picture(bmp2, RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)
        Dim ct3 As New GeneralCellType
        ct3.BackgroundImage = New Picture(bmp3, RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)

        i = 0
        ' With RowCount 20, rows 0, 3, ..., 18 get the first image, rows 1, 4, ..., 19 the second,
        ' and rows 2, 5, ..., 17 the third. Row 19 is later reset by the total-row loop.
        For i = 0 To FpSpread1.ActiveSheet.RowCount - 1 Step 3
            FpSpread1.ActiveSheet.Cells(i, 0).CellType = ct1
        Next
        For i = 1 To FpSpread1.ActiveSheet.RowCount - 1 Step 3
            FpSpread1.ActiveSheet.Cells(i, 0).CellType = ct2
        Next
        For i = 2 To FpSpread1.ActiveSheet.RowCount - 1 Step 3
            FpSpread1.ActiveSheet.Cells(i, 0).CellType = ct3
        Next
        FpSpread1.ActiveSheet.Columns(0).Width = 30
        FpSpread1.ActiveSheet.Columns(1).HorizontalAlignment = CellHorizontalAlignment.Left
        FpSpread1.ActiveSheet.Columns(1).VerticalAlignment = CellVerticalAlignment.Center
        ' The four-argument Cells overload selects the block from (row 0, column 1) to (last row,
        ' column 1), so one assignment styles the whole column.
        FpSpread1.ActiveSheet.Cells(0, 1, FpSpread1.ActiveSheet.RowCount - 1, 1).Font = New System.Drawing.Font("宋体", 10, FontStyle.Bold)
        FpSpread1.ActiveSheet.Columns(1).Width = 220


        FpSpread1.ActiveSheet.Columns(2).HorizontalAlignment = CellHorizontalAlignment.Center
        FpSpread1.ActiveSheet.Columns(2).VerticalAlignment = CellVerticalAlignment.Center
        FpSpread1.ActiveSheet.Cells(0, 2, FpSpread1.ActiveSheet.RowCount - 1, 2).CellType = New CheckBoxCellType
        FpSpread1.ActiveSheet.Columns(2).Width = 42
        FpSpread1.ActiveSheet.Columns(3).VerticalAlignment = CellVerticalAlignment.Center
        Dim intcellType As New NumberCellType
        ' Spin buttons with zero decimal places keep column 3 as whole numbers, and these are the
        ' values summed by the formula in the last row.
        intcellType.SpinButton = True
        intcellType.DecimalPlaces = 0
        FpSpread1.ActiveSheet.Cells(0, 3, FpSpread1.ActiveSheet.RowCount - 1, 3).CellType = intcellType
        FpSpread1.ActiveSheet.Columns(3).Width = 45


        FpSpread1.ActiveSheet.Columns(4).VerticalAlignment = CellVerticalAlignment.Center
        Dim curCellType As New CurrencyCellType
        FpSpread1.ActiveSheet.Cells(0, 4, FpSpread1.ActiveSheet.RowCount - 1, 4).CellType = curCellType
        FpSpread1.ActiveSheet.Columns(4).Width = 66


        FpSpread1.ActiveSheet.Columns(5).VerticalAlignment = CellVerticalAlignment.Center
        Dim radioCellType As New MultiOptionCellType
        radioCellType.Items = New String() {"Red", "Green"}
        radioCellType.Orientation = RadioOrientation.Horizontal
        FpSpread1.ActiveSheet.Cells(0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5).CellType = radioCellType
        FpSpread1.ActiveSheet.Cells(0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5).Font = New Font("宋体", 8, FontStyle.Regular)
        FpSpread1.ActiveSheet.Cells(0, 5, FpSpread1.ActiveSheet.RowCount - 1, 5).ForeColor = Color.Blue
        FpSpread1.ActiveSheet.Columns(5).Width = 110


        FpSpread1.ActiveSheet.Columns(6).VerticalAlignment = CellVerticalAlignment.Center
        FpSpread1.ActiveSheet.Cells(0, 6, FpSpread1.ActiveSheet.RowCount - 1, 6).Font = New Font("宋体", 10, FontStyle.Italic)
        FpSpread1.ActiveSheet.Columns(6).Width = 125

        FpSpread1.ActiveSheet.Columns(7).VerticalAlignment = CellVerticalAlignment.Center
        Dim linkCell As New HyperLinkCellType
        linkCell.Link = "http://www.fpoint.com"
        linkCell.Text = "FarPoint"
        ' The link area spans the whole caption, starting at 0 with a length of 8 for the
        ' eight-character text, so every character is clickable.
        linkCell.LinkArea = New LinkArea(0, linkCell.Text.Length)
        FpSpread1.ActiveSheet.Cells(0, 7, FpSpread1.ActiveSheet.RowCount - 1, 7).CellType = linkCell
        FpSpread1.ActiveSheet.Columns(7).Width = 70

        FpSpread1.ActiveSheet.Columns(8).VerticalAlignment = CellVerticalAlignment.Center
        Dim maskCell As New MaskCellType
        ' Each # holds one digit, ten in all. GetData's values are a three-digit prefix joined to
        ' seven digits, so 555 and 4024033 give 5554024033, which fills the mask exactly.
        maskCell.Mask = "(###) ###-####"
        maskCell.MaskChar = "_"c
        FpSpread1.ActiveSheet.Cells(0, 8, FpSpread1.ActiveSheet.RowCount - 1, 8).CellType = maskCell
        FpSpread1.ActiveSheet.Columns(8).Width = 100
        FpSpread1.ActiveSheet.Cells(0, 8, FpSpread1.ActiveSheet.RowCount - 1, 8).Font = New Font("宋体", 8, FontStyle.Regular)

        FpSpread1.ActiveSheet.Columns(9).VerticalAlignment = CellVerticalAlignment.Center
        FpSpread1.ActiveSheet.Columns(9).HorizontalAlignment = CellHorizontalAlignment.Center
        Dim dateTimeCell As New DateTimeCellType()
        dateTimeCell.DateTimeFormat = DateTimeFormat.ShortDate
        FpSpread1.ActiveSheet.Cells(0, 9, FpSpread1.ActiveSheet.RowCount - 1, 9).CellType = dateTimeCell
        FpSpread1.ActiveSheet.Columns(9).Width = 75
        FpSpread1.ActiveSheet.Cells(0, 9, FpSpread1.ActiveSheet.RowCount - 1, 9).Font = New Font("宋体", 8, FontStyle.Regular)

        Dim dataapter As String(,) = New String(5, 16) {}
        ' GetData returns the table typed as System.Array, so it is cast back to a two-dimensional
        ' string array before indexing.
        dataapter = CType(GetData(), String(,))
        ' The table is indexed as (field, row). Field 0 goes to column 1, field 1 to column 4,
        ' field 5 to column 3, field 3 to column 6, field 2 to column 8 and field 4 to column 9.
        ' Only rows 0 to 15 receive data, so rows 16 to 18 keep their cell types but stay empty.
        For i = 0 To 15
            FpSpread1.ActiveSheet.Cells(i, 1).Value = dataapter(0, i)
            FpSpread1.ActiveSheet.Cells(i, 4).Value = dataapter(1, i)
            FpSpread1.ActiveSheet.Cells(i, 3).Value = dataapter(5, i)
            FpSpread1.ActiveSheet.Cells(i, 6).Value = dataapter(3, i)
            FpSpread1.ActiveSheet.Cells(i, 8).Value = dataapter(2, i)
            ' The date is assigned through Text, so the string goes through the date cell type's
            ' parsing instead of being stored as a raw string value.
            FpSpread1.ActiveSheet.Cells(i, 9).Text = dataapter(4, i)

        Next
        ' Every row's check box starts ticked, including the last row, which afterwards receives a
        ' general cell type and empty text.
        For i = 0 To FpSpread1.ActiveSheet.RowCount - 1
            FpSpread1.ActiveSheet.Cells(i, 2).Value = True
        Next

        ' The last row becomes a total row. Its background turns yellow, and each of its cells
        ' gets a plain general type with empty text, which removes the check box, spinner, mask
        ' and other editors set above.
        Dim lastRow As Integer = FpSpread1.ActiveSheet.RowCount - 1
        FpSpread1.ActiveSheet.Rows(lastRow).BackColor = Color.Yellow
        For i = 0 To FpSpread1.ActiveSheet.Columns.Count - 1
            FpSpread1.ActiveSheet.Cells(lastRow, i).CellType = New GeneralCellType()
            FpSpread1.ActiveSheet.Cells(lastRow, i).Text = ""
        Next
        FpSpread1.ActiveSheet.Cells(lastRow, 1).HorizontalAlignment = CellHorizontalAlignment.Right
        FpSpread1.ActiveSheet.Cells(lastRow, 1).Text = "清单:"
        ' With RowCount 20, lastRow is 19 and the formula is SUM(D1:D19). A1 references are
        ' one-based, so this sums column 3 from row 0 to row 18 and stops before the total cell
        ' itself, which avoids a circular reference.
        FpSpread1.ActiveSheet.Cells(lastRow, 3).Formula = "SUM(D1:D" & lastRow & ")"
        ' Lets the user type formulas into cells, not only the one set in code.
        FpSpread1.AllowUserFormulas = True
    End Sub

    Public Function GetData() As System.Array
        ' Upper bounds of 5 and 16 give a 6 by 17 table, with the field as the first index and the
        ' row as the second. Only rows 0 to 15 are filled, so row index 16 stays Nothing.
        Dim myArray As String(,) = New String(5, 16) {}
        ' This is the shared three-digit prefix; the & operator joins it as text with each
        ' seven-digit suffix below.
        Dim str As Object = "555"

        myArray(0, 0) = "Chai"
        myArray(0, 1) = "Chang"
        myArray(0, 2) = "Aniseed Syrup"
        myArray(0, 3) = "Chef Antons Cajun Seasoning"
        myArray(0, 4) = "Chef Anton Gumbo Mix"
        myArray(0, 5) = "Grandma's Boysenberry Spread"
        myArray(0, 6) = "Uncle Bob's Organic Dried Pears"
        myArray(0, 7) = "Northwoods Cranberry Sauce"

        myArray(0, 8) = "Mishi Kobe Niku"
        myArray(0, 9) = "Ikura"
        myArray(0, 10) = "Queso Cabrales"
        myArray(0, 11) = "Queso Manchego La Pastora"
        myArray(0, 12) = "Konbu"
        myArray(0, 13) = "Tofu"
        myArray(0, 14) = "Genen Shouyu"
        myArray(0, 15) = "Pavlova"

        myArray(1, 0) = "13"
        myArray(1, 1) = "2.6"
        myArray(1, 2) = "100"
        myArray(1, 3) = "19.50"
        myArray(1, 4) = "8.75"
        myArray(1, 5) = "1.25"
        myArray(1, 6) = "36.35"
        myArray(1, 7) = "18.00"

        myArray(1, 8) = "213"
        myArray(1, 9) = "10.35"
        myArray(1, 10) = "12.43"
        myArray(1, 11) = "91.95"
        myArray(1, 12) = "1.25"
        myArray(1, 13) = "14"
        myArray(1, 14) = "17.25"
        myArray(1, 15) = "3"

        myArray(2, 0) = str & "4024033"
        myArray(2, 1) = str & "4892635"
        myArray(2, 2) = str & "1084765"
        myArray(2, 3) = str & "9237645"
        myArray(2, 4) = str & "2923478"
        myArray(2, 5) = str & "2905784"
        myArray(2, 6) = str & "6943734"
        myArray(2, 7) = str & "8276364"

        myArray(2, 8) = str & "7188334"
        myArray(2, 9) = str & "1894633"
        myArray(2, 10) = str & "5189274"
        myArray(2, 11) = str & "9476123"
        myArray(2, 12) = str & "1085763"
        myArray(2, 13) = str & "4827192"
        myArray(2, 14) = str & "2947462"
        myArray(2, 15) = str & "9272105"


        myArray(3, 0) = "Charlotte Cooper"
        myArray(3, 1) = "Shelley Burke"
        myArray(3, 2) = "Regina Murphy "
        myArray(3, 3) = "Yoshi Nagase"
        myArray(3, 4) = "Eliane Noz"
        myArray(3, 5) = "Mayumi Ohno"
        myArray(3, 6) = "Ian Devling"
        myArray(3, 7) = "Peter Wilson"

        myArray(3, 8) = "Lars Peterson"
        myArray(3, 9) = "Carlos Diaz"
        myArray(3, 10) = "Petra Winkler"
        myArray(3, 11) = "Martin Bein"
        myArray(3, 12) = "Sven Petersen"
        myArray(3, 13) = "Elio Rossi"
        myArray(3, 14) = "Beate Vileid"
        myArray(3, 15) = "Cheryl Saylor"

        ' Dates are kept as month/day/year text and are parsed only when written into the date
        ' column.
        myArray(4, 0) = "7/3/2004"
        myArray(4, 1) = "8/30/2004"
        myArray(4, 2) = "7/14/2004"
        myArray(4, 3) = "7/6/2004"
        myArray(4, 4) = "8/1/2004"
        myArray(4, 5) = "8/23/2004"
        myArray(4, 6) = "8/06/2004"
        myArray(4, 7) = "8/12/2004"


        myArray(4, 8) = "7/27/2004"
        myArray(4, 9) = "7/01/2004"
        myArray(4, 10) = "8/9/2004"
        myArray(4, 11) = "8/7/2004"
        myArray(4, 12) = "7/13/2004"
        myArray(4, 13) = "7/26/2004"
        myArray(4, 14) = "8/10/2004"
        myArray(4, 15) = "8/12/2004"

        myArray(5, 0) = "10"
        myArray(5, 1) = "125"
        myArray(5, 2) = "18"
        myArray(5, 3) = "937"
        myArray(5, 4) = "892"
        myArray(5, 5) = "3"
        myArray(5, 6) = "11"
        myArray(5, 7) = "83"


        myArray(5, 8) = "39"
        myArray(5, 9) = "92"
        myArray(5, 10) = "27"
        myArray(5, 11) = "34"
        myArray(5, 12) = "18"
        myArray(5, 13) = "8"
        myArray(5, 14) = "189"
        myArray(5, 15) = "112"

        Return myArray

    End Function

    Private Sub nrTop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Writes the control's value to the top padding of the active cell. Convert.ToInt16 throws
        ' OverflowException for a value outside the Int16 range.
        FpSpread1.ActiveSheet.ActiveCell.CellPadding.Top = Convert.ToInt16(Me.nrTop.Value)
    End Sub

    Private Sub nrLeft_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same conversion as for the top side, applied to the left padding of the active cell.
        FpSpread1.ActiveSheet.ActiveCell.CellPadding.Left = Convert.ToInt16(Me.nrLeft.Value)
    End Sub

    Private Sub nrRight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same conversion, applied to the right padding of the active cell.
        FpSpread1.ActiveSheet.ActiveCell.CellPadding.Right = Convert.ToInt16(Me.nrRight.Value)
    End Sub

    Private Sub nrBottom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same conversion, applied to the bottom padding of the active cell.
        FpSpread1.ActiveSheet.ActiveCell.CellPadding.Bottom = Convert.ToInt16(Me.nrBottom.Value)
    End Sub

End Class
End Namespace
