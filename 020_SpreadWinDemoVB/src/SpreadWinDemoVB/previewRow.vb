' Builds a sample sheet in a FarPoint Spread grid and lets the user change the sheet's preview row
' while the form runs. On load, the form sets the active sheet to 20 rows and 10 columns.
' CreateData then gives each column a cell type and fills the first 16 rows from the grid that
' GetData returns. It also turns the last row into a summary row with a SUM formula. After that,
' the load handler turns on the preview row for column 1 and limits the column spinner to valid
' indexes; each other handler copies one control's value onto one PreviewRowInfo property.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Namespace SpreadWinDemoVB
Public Partial Class previewRow
	Inherits Form
	Public Sub New()
		InitializeComponent()

	End Sub

	''' <summary>
	''' Runs when the form loads.
	''' </summary>
	Private Sub previewRow_Load(ByVal sender As Object, ByVal e As EventArgs)
		' The counts must be set before CreateData, because every loop and range there reads
		' RowCount or Columns.Count; with 20 rows, the summary row is index 19.
		Me.FpSpread1.ActiveSheet.Rows.Count = 20
		Me.FpSpread1.ActiveSheet.Columns.Count = 10
		CreateData()
		Me.FpSpread1.ActiveSheet.PreviewRowInfo.Visible = True
		' Points the preview row at column 1, the 220-wide text column; the spinner handler can
		' change this later.
		Me.FpSpread1.ActiveSheet.PreviewRowInfo.ColumnIndex = 1
		Me.FpSpread1.ActiveSheet.PreviewRowInfo.BackColor = Color.LightGreen
		Me.numericUpDownColumnIndex.Minimum = 0
		' Maximum becomes 10 - 1 = 9, so the spinner handler only ever gets column indexes 0
		' through 9.
		Me.numericUpDownColumnIndex.Maximum = Me.FpSpread1.ActiveSheet.Columns.Count - 1
		' Brings the check box in line with the Visible state just set, so its first uncheck hides
		' the preview row.
		Me.ckVisible.Checked = Me.FpSpread1.ActiveSheet.PreviewRowInfo.Visible

	End Sub 'previewRow_Load

	''' <summary>
	''' Works column by column: it sets each column's cell type, alignment, font and width first,
	''' then writes the values, then rebuilds the last row as a total row.
	''' </summary>
	Public Sub CreateData()

		Dim rowIndex As Integer

		Dim stream As System.IO.Stream = Nothing
		' Manifest resource names are namespace-qualified, so renaming the image or the root
		' namespace makes this return Nothing, and the Bitmap constructor then throws.
		stream = Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.flag_blue.jpg")
		Dim image1 As New Bitmap(stream)
		stream = Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.flag_green.jpg")
		Dim image2 As New Bitmap(stream)
		stream = Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.flag_red.jpg")
		Dim image3 As New Bitmap(stream)

		Dim cellTypeImage1 As New GeneralCellType()
		' BackgroundImage is set through the EditBaseCellType cast; the Picture centers the bitmap
		' on a white fill at its normal size.
		CType(cellTypeImage1, EditBaseCellType).BackgroundImage = New Picture(image1, FarPoint.Win.RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)

		Dim cellTypeImage2 As New GeneralCellType()
		CType(cellTypeImage2, EditBaseCellType).BackgroundImage = New Picture(image2, FarPoint.Win.RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)

		Dim cellTypeImage3 As New GeneralCellType()
		CType(cellTypeImage3, EditBaseCellType).BackgroundImage = New Picture(image3, FarPoint.Win.RenderStyle.Normal, Color.White, FarPoint.Win.HorizontalAlignment.Center, FarPoint.Win.VerticalAlignment.Center)

		'//Set cell type that will have an image
		For rowIndex = 0 To Me.FpSpread1.ActiveSheet.RowCount - 1 Step 3
			' Three Step-3 loops starting at 0, 1 and 2 rotate the images down column 0: with 20
			' rows, rows 0,3,…,18 get image1, rows 1,…,19 get image2, and rows 2,…,17 get image3;
			' row 19 is reset later.
			Me.FpSpread1.ActiveSheet.Cells(rowIndex, 0).CellType = cellTypeImage1
		Next rowIndex

		For rowIndex = 1 To Me.FpSpread1.ActiveSheet.RowCount - 1 Step 3
			Me.FpSpread1.ActiveSheet.Cells(rowIndex, 0).CellType = cellTypeImage2
		Next rowIndex

		For rowIndex = 2 To Me.FpSpread1.ActiveSheet.RowCount - 1 Step 3
			Me.FpSpread1.ActiveSheet.Cells(rowIndex, 0).CellType = cellTypeImage3
		Next rowIndex

		' 30 is a narrow width meant for the flag images rather than text.
		Me.FpSpread1.ActiveSheet.Columns(0).Width = 30

		Me.FpSpread1.ActiveSheet.Columns(1).HorizontalAlignment = CellHorizontalAlignment.Center
		Me.FpSpread1.ActiveSheet.Columns(1).VerticalAlignment = CellVerticalAlignment.Center
		' The four-argument Cells range means rows 0 to RowCount-1 of column 1 only, so the font
		' covers the whole column, summary row included.
		Me.FpSpread1.ActiveSheet.Cells(0, 1, Me.FpSpread1.ActiveSheet.RowCount - 1, 1).Font = New Font("宋体", 10, FontStyle.Bold)
		Me.FpSpread1.ActiveSheet.Columns(1).Width = 220

		'//Set CellType for CheckBox Cell
		Me.FpSpread1.ActiveSheet.Columns(2).HorizontalAlignment = CellHorizontalAlignment.Right
		Me.FpSpread1.ActiveSheet.Columns(2).VerticalAlignment = CellVerticalAlignment.Center
		' A single CheckBoxCellType instance is shared by every cell in the range.
		Me.FpSpread1.ActiveSheet.Cells(0, 2, Me.FpSpread1.ActiveSheet.RowCount - 1, 2).CellType = New CheckBoxCellType()
		Me.FpSpread1.ActiveSheet.Columns(2).Width = 42

		Me.FpSpread1.ActiveSheet.Columns(3).VerticalAlignment = CellVerticalAlignment.Center
		Dim numberCellType As New NumberCellType()
		' Spin buttons with zero decimal places, so column 3 holds whole-number quantities, which
		' the summary formula later adds up.
		numberCellType.SpinButton = True
		numberCellType.DecimalPlaces = 0
		Me.FpSpread1.ActiveSheet.Cells(0, 3, Me.FpSpread1.ActiveSheet.RowCount - 1, 3).CellType = numberCellType
		Me.FpSpread1.ActiveSheet.Columns(3).Width = 45

		'//Set CellType for Price Cell
		Me.FpSpread1.ActiveSheet.Columns(4).VerticalAlignment = CellVerticalAlignment.Center
		Dim cellTypePrice As New CurrencyCellType()
		Me.FpSpread1.ActiveSheet.Cells(0, 4, Me.FpSpread1.ActiveSheet.RowCount - 1, 4).CellType = cellTypePrice
		Me.FpSpread1.ActiveSheet.Columns(4).Width = 66

		'//Set CellType for Multioption Cell 
		Me.FpSpread1.ActiveSheet.Columns(5).VerticalAlignment = CellVerticalAlignment.Center
		Dim cellTypeMultiOption As New MultiOptionCellType()
		' Two option buttons are laid out side by side, which is why the column is 110 wide.
		cellTypeMultiOption.Items = New String() {"Red", "Green"}
		cellTypeMultiOption.Orientation = RadioOrientation.Horizontal
		Me.FpSpread1.ActiveSheet.Cells(0, 5, Me.FpSpread1.ActiveSheet.RowCount - 1, 5).CellType = cellTypeMultiOption
		Me.FpSpread1.ActiveSheet.Cells(0, 5, Me.FpSpread1.ActiveSheet.RowCount - 1, 5).Font = New Font("宋体", 8, FontStyle.Regular)
		Me.FpSpread1.ActiveSheet.Cells(0, 5, Me.FpSpread1.ActiveSheet.RowCount - 1, 5).ForeColor = Color.Blue
		Me.FpSpread1.ActiveSheet.Columns(5).Width = 110

		Me.FpSpread1.ActiveSheet.Columns(6).VerticalAlignment = CellVerticalAlignment.Center
		Me.FpSpread1.ActiveSheet.Cells(0, 6, Me.FpSpread1.ActiveSheet.RowCount - 1, 6).Font = New Font("宋体", 10, FontStyle.Italic)
		Me.FpSpread1.ActiveSheet.Columns(6).Width = 125

		'//Set CellType for Link Cell
		Me.FpSpread1.ActiveSheet.Columns(7).VerticalAlignment = CellVerticalAlignment.Center
		Dim cellTypeLink As New HyperLinkCellType()
		cellTypeLink.Link = "http://www.fpoint.com"
		cellTypeLink.Text = "FarPoint"
		' LinkArea starts at 0 and spans Text.Length (8 characters), so the whole label is the
		' clickable part.
		cellTypeLink.LinkArea = New LinkArea(0, cellTypeLink.Text.Length)
		Me.FpSpread1.ActiveSheet.Cells(0, 7, Me.FpSpread1.ActiveSheet.RowCount - 1, 7).CellType = cellTypeLink
		Me.FpSpread1.ActiveSheet.Columns(7).Width = 70

		'//Set CellType for Mask Cell
		Me.FpSpread1.ActiveSheet.Columns(8).VerticalAlignment = CellVerticalAlignment.Center
		Dim cellTypeMask As New MaskCellType()
		' Each # takes one digit, giving ten digit slots; the values written later are three fixed
		' digits plus seven more, so each one fills the mask exactly, and unfilled slots show "_".
		cellTypeMask.Mask = "(###) ###-####"
		cellTypeMask.MaskChar = "_"c
		Me.FpSpread1.ActiveSheet.Cells(0, 8, Me.FpSpread1.ActiveSheet.RowCount - 1, 8).CellType = cellTypeMask
		Me.FpSpread1.ActiveSheet.Columns(8).Width = 100
		Me.FpSpread1.ActiveSheet.Cells(0, 8, Me.FpSpread1.ActiveSheet.RowCount - 1, 8).Font = New Font("宋体", 8, FontStyle.Regular)

		'//Set CellType for DateTime Cell
		Me.FpSpread1.ActiveSheet.Columns(9).VerticalAlignment = CellVerticalAlignment.Center
		Me.FpSpread1.ActiveSheet.Columns(9).HorizontalAlignment = CellHorizontalAlignment.Right
		Dim cellTypeDataTime As New DateTimeCellType()
		' ShortDate controls how the strings written through Text in the fill loop are shown.
		cellTypeDataTime.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.ShortDate
		Me.FpSpread1.ActiveSheet.Cells(0, 9, Me.FpSpread1.ActiveSheet.RowCount - 1, 9).CellType = cellTypeDataTime
		Me.FpSpread1.ActiveSheet.Columns(9).Width = 75
		Me.FpSpread1.ActiveSheet.Cells(0, 9, Me.FpSpread1.ActiveSheet.RowCount - 1, 9).Font = New Font("宋体", 8, FontStyle.Regular)

		'//Set textString[]]'s Value for row of spread range 0-15
		Dim textString As String(,) = New String(5, 16) {}
		' The DirectCast works because GetData builds a String(,) and returns it typed as Array;
		' the first index picks a field (0–5) and the second picks a row.
		textString = DirectCast(GetData(), String(,))
		' Only rows 0–15 get data, because GetData fills only those row indexes; rows 16–18 stay
		' empty, and row 19 becomes the summary row. Field-to-column map: 0→1, 1→4, 5→3, 3→6, 2→8,
		' 4→9.
		For rowIndex = 0 To 15
			Me.FpSpread1.ActiveSheet.Cells(rowIndex, 1).Value = textString(0, rowIndex)
			Me.FpSpread1.ActiveSheet.Cells(rowIndex, 4).Value = textString(1, rowIndex)
			Me.FpSpread1.ActiveSheet.Cells(rowIndex, 3).Value = textString(5, rowIndex)
			Me.FpSpread1.ActiveSheet.Cells(rowIndex, 6).Value = textString(3, rowIndex)
			Me.FpSpread1.ActiveSheet.Cells(rowIndex, 8).Value = textString(2, rowIndex)
			' The date strings go in through Text rather than Value, so the DateTimeCellType turns
			' them into dates.
			Me.FpSpread1.ActiveSheet.Cells(rowIndex, 9).Text = textString(4, rowIndex)
		Next rowIndex

		' Checks every row, including row 19, whose check box is removed right after when that row
		' is reset.
		For rowIndex = 0 To Me.FpSpread1.ActiveSheet.RowCount - 1
			Me.FpSpread1.ActiveSheet.Cells(rowIndex, 2).Value = True
		Next rowIndex

		'//set the color for last row
		Dim i As Integer = Me.FpSpread1.ActiveSheet.RowCount - 1
		' i is the last row index (19). The loop below gives every cell in that row a plain
		' GeneralCellType and clears it, removing the images, check box and other types set above.
		Me.FpSpread1.ActiveSheet.Rows(i).BackColor = Color.Yellow
		Dim j As Integer
		For j = 0 To Me.FpSpread1.ActiveSheet.Columns.Count - 1
			Me.FpSpread1.ActiveSheet.Cells(i, j).CellType = New GeneralCellType()
			Me.FpSpread1.ActiveSheet.Cells(i, j).Text = ""
		Next j
        Me.FpSpread1.ActiveSheet.Cells(i, 1).HorizontalAlignment = CellHorizontalAlignment.General
        ' The label goes in column 1 with its alignment reset to General, since the column-wide
        ' setting was Center.
        Me.FpSpread1.ActiveSheet.Cells(i, 1).Text = "清单:"
		' Builds an A1-style reference from the zero-based index: with i = 19 the formula is
		' SUM(D1:D19), meaning rows 0–18 of column 3 (D), which is every quantity cell above the
		' total row.
		Me.FpSpread1.ActiveSheet.Cells(i, 3).Formula = "SUM(D1:D" & i & ")"
		Me.FpSpread1.AllowUserFormulas = True

	End Sub 'CreateData

	''' <summary>
	''' Returns a 6-by-17 string grid. The first index picks the field: name, price, phone, person,
	''' date or quantity. The second index picks the row, and only row indexes 0–15 are filled, so
	''' index 16 stays Nothing.
	''' </summary>
	Public Function GetData() As Array
		Dim textString As String(,) = New String(5, 16) {}
		' Declared as Object, but & still turns it into a string, so each phone entry is the three
		' digits followed by the seven below.
		Dim getValue As Object = "555"

		textString(0, 0) = "Chai"
		textString(0, 1) = "Chang"
		textString(0, 2) = "Aniseed Syrup"
		textString(0, 3) = "Chef Antons Cajun Seasoning"
		textString(0, 4) = "Chef Anton Gumbo Mix"
		textString(0, 5) = "Grandma's Boysenberry Spread"
		textString(0, 6) = "Uncle Bob's Organic Dried Pears"
		textString(0, 7) = "Northwoods Cranberry Sauce"
		textString(0, 8) = "Mishi Kobe Niku"
		textString(0, 9) = "Ikura"
		textString(0, 10) = "Queso Cabrales"
		textString(0, 11) = "Queso Manchego La Pastora"
		textString(0, 12) = "Konbu"
		textString(0, 13) = "Tofu"
		textString(0, 14) = "Genen Shouyu"
		textString(0, 15) = "Pavlova"

		' Prices are strings; the CurrencyCellType in column 4 turns them into currency values
		' when they are assigned as Value.
		textString(1, 0) = "13"
		textString(1, 1) = "2.6"
		textString(1, 2) = "100"
		textString(1, 3) = "19.50"
		textString(1, 4) = "8.75"
		textString(1, 5) = "1.25"
		textString(1, 6) = "36.35"
		textString(1, 7) = "18.00"
		textString(1, 8) = "213"
		textString(1, 9) = "10.35"
		textString(1, 10) = "12.43"
		textString(1, 11) = "91.95"
		textString(1, 12) = "1.25"
		textString(1, 13) = "14"
		textString(1, 14) = "17.25"
		textString(1, 15) = "3"

		textString(2, 0) = getValue & "4024033"
		textString(2, 1) = getValue & "4892635"
		textString(2, 2) = getValue & "1084765"
		textString(2, 3) = getValue & "9237645"
		textString(2, 4) = getValue & "2923478"
		textString(2, 5) = getValue & "2905784"
		textString(2, 6) = getValue & "6943734"
		textString(2, 7) = getValue & "8276364"
		textString(2, 8) = getValue & "7188334"
		textString(2, 9) = getValue & "1894633"
		textString(2, 10) = getValue & "5189274"
		textString(2, 11) = getValue & "9476123"
		textString(2, 12) = getValue & "1085763"
		textString(2, 13) = getValue & "4827192"
		textString(2, 14) = getValue & "2947462"
		textString(2, 15) = getValue & "9272105"

		textString(3, 0) = "Charlotte Cooper"
		textString(3, 1) = "Shelley Burke"
		textString(3, 2) = "Regina Murphy "
		textString(3, 3) = "Yoshi Nagase"
		textString(3, 4) = "Eliane Noz"
		textString(3, 5) = "Mayumi Ohno"
		textString(3, 6) = "Ian Devling"
		textString(3, 7) = "Peter Wilson"
		textString(3, 8) = "Lars Peterson"
		textString(3, 9) = "Carlos Diaz"
		textString(3, 10) = "Petra Winkler"
		textString(3, 11) = "Martin Bein"
		textString(3, 12) = "Sven Petersen"
		textString(3, 13) = "Elio Rossi"
		textString(3, 14) = "Beate Vileid"
		textString(3, 15) = "Cheryl Saylor"

		textString(4, 0) = "7/3/2004"
		textString(4, 1) = "8/30/2004"
		textString(4, 2) = "7/14/2004"
		textString(4, 3) = "7/6/2004"
		textString(4, 4) = "8/1/2004"
		textString(4, 5) = "8/23/2004"
		textString(4, 6) = "8/06/2004"
		textString(4, 7) = "8/12/2004"
		textString(4, 8) = "7/27/2004"
		textString(4, 9) = "7/01/2004"
		textString(4, 10) = "8/9/2004"
		textString(4, 11) = "8/7/2004"
		textString(4, 12) = "7/13/2004"
		textString(4, 13) = "7/26/2004"
		textString(4, 14) = "8/10/2004"
		textString(4, 15) = "8/12/2004"

		' These quantities are what the SUM in the summary row adds up, once they sit in column
		' 3's number cells.
		textString(5, 0) = "10"
		textString(5, 1) = "125"
		textString(5, 2) = "18"
		textString(5, 3) = "937"
		textString(5, 4) = "892"
		textString(5, 5) = "3"
		textString(5, 6) = "11"
		textString(5, 7) = "83"
		textString(5, 8) = "39"
		textString(5, 9) = "92"
		textString(5, 10) = "27"
		textString(5, 11) = "34"
		textString(5, 12) = "18"
		textString(5, 13) = "8"
		textString(5, 14) = "189"
		textString(5, 15) = "112"

		Return textString
	End Function

	Private Sub ckVisible_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
		' Mirrors the check box directly; no refresh is called here, unlike the color handlers.
		Me.FpSpread1.ActiveSheet.PreviewRowInfo.Visible = Me.ckVisible.Checked
	End Sub 'ckVisible_CheckedChanged

	Private Sub btnBackColor_Click(ByVal sender As Object, ByVal e As EventArgs)
		' Seeds the dialog with the current color, so opening and closing it without a new choice
		' leaves the color unchanged.
		Me.colorDialog1.Color = Me.FpSpread1.ActiveSheet.PreviewRowInfo.BackColor
		Me.colorDialog1.ShowDialog()
		' The result of ShowDialog is ignored; comparing the colors decides instead, so a cancel
		' or an unchanged pick skips both the assignment and the Refresh.
		If Not Me.colorDialog1.Color.Equals(Me.FpSpread1.ActiveSheet.PreviewRowInfo.BackColor) Then
			Me.FpSpread1.ActiveSheet.PreviewRowInfo.BackColor = Me.colorDialog1.Color
			' Repaints the grid so the new preview-row color shows at once.
			Me.FpSpread1.Refresh()
		End If
	End Sub 'btnBackColor_Click

	Private Sub btnForeColor_Click(ByVal sender As Object, ByVal e As EventArgs)
		' Works the same way as the back-color handler, but on ForeColor.
		Me.colorDialog1.Color = Me.FpSpread1.ActiveSheet.PreviewRowInfo.ForeColor
		Me.colorDialog1.ShowDialog()
		If Not Me.colorDialog1.Color.Equals(Me.FpSpread1.ActiveSheet.PreviewRowInfo.ForeColor) Then
			Me.FpSpread1.ActiveSheet.PreviewRowInfo.ForeColor = Me.colorDialog1.Color
			Me.FpSpread1.Refresh()
		End If
	End Sub 'btnForeColor_Click

	Private Sub cboAlignment_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
		' Needs a selected item; any text other than the five listed leaves the alignment as it
		' was.
		Dim value As String = Me.cboAlignment.SelectedItem.ToString()
        If value = "Left" Then
            Me.FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Left
        ElseIf value = "Center" Then
			Me.FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Center
		ElseIf value = "Right" Then
			Me.FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Right
		ElseIf value = "Justify" Then
			Me.FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Justify
		ElseIf value = "Distributed" Then
			Me.FpSpread1.ActiveSheet.PreviewRowInfo.HorizontalAlignment = FarPoint.Win.HorizontalAlignment.Distributed
		End If
	End Sub 'cboAlignment_SelectedIndexChanged

	Private Sub numericUpDownColumnIndex_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
		' Converts the spinner's Decimal value to Int16; because of the load-time bounds, it is
		' always between 0 and 9.
		Me.FpSpread1.ActiveSheet.PreviewRowInfo.ColumnIndex = Convert.ToInt16(Me.numericUpDownColumnIndex.Value)
	End Sub 'numericUpDownColumnIndex_ValueChanged
End Class
End Namespace
