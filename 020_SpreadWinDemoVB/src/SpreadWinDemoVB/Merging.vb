' Fills the first sheet of a spreadsheet control with twelve rows of sample data when the form
' loads, then lets three radio buttons switch how repeated values are merged. LoadData writes each
' row by pasting a tab-separated string, and the click handlers change the merge policies on that
' same sheet. Each handler sets the other direction to MergePolicy.None, so only one kind of
' merging is active at a time.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.Design


Namespace SpreadWinDemoVB
	Public Class Merging

		Public Sub New()
			MyBase.New()

			'
			' Required for Windows Form Designer support
			'

			InitializeComponent()

		End Sub

		''' <summary>
		''' Load runs LoadData so the grid is filled before any merge option is picked.
		''' </summary>
		Private Sub New_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
			LoadData()
		End Sub

		Public Sub LoadData()
			Dim dateTimeCT As New FarPoint.Win.Spread.CellType.DateTimeCellType()
			dateTimeCT.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined

			' These counts match the twelve SetClip calls below and the five tab-separated fields
			' in each.
			fpSpread1.Sheets(0).RowCount = 12
			fpSpread1.Sheets(0).ColumnCount = 5
			fpSpread1.Sheets(0).Columns(1).Width = 150
			fpSpread1.Sheets(0).Columns(4).CellType = dateTimeCT
			' SetClip(row, column, rowCount, columnCount, text) pastes one row, and vbTab splits
			' the text into columns 0 to 4. The repeats give merging something to show: rows 0 to
			' 2 share "VS Live" and "San Francisco" down the first two columns, and row 0 has
			' "Scott" in two neighbouring cells.
			fpSpread1.Sheets(0).SetClip(0, 0, 1, 5, "VS Live" & vbTab & "San Francisco" & vbTab & "Scott" & vbTab & "Scott" & vbTab & "12:00")
			fpSpread1.Sheets(0).SetClip(1, 0, 1, 5, "VS Live" & vbTab & "San Francisco" & vbTab & "Scott" & vbTab & "Chris" & vbTab & "12:00")
			fpSpread1.Sheets(0).SetClip(2, 0, 1, 5, "VS Live" & vbTab & "San Francisco" & vbTab & "Scott" & vbTab & "Chris" & vbTab & "1:00")
			fpSpread1.Sheets(0).SetClip(3, 0, 1, 5, "MSCE" & vbTab & "San Francisco" & vbTab & "Scott" & vbTab & "Scott" & vbTab & "12:00")
			fpSpread1.Sheets(0).SetClip(4, 0, 1, 5, "VS Live" & vbTab & "Orlando" & vbTab & "Chris" & vbTab & "Chris" & vbTab & "1:00")
			fpSpread1.Sheets(0).SetClip(5, 0, 1, 5, "VS Live" & vbTab & "Orlando" & vbTab & "Scott" & vbTab & "Chris" & vbTab & "2:00")
			fpSpread1.Sheets(0).SetClip(6, 0, 1, 5, "VS Live" & vbTab & "New York" & vbTab & "Greg" & vbTab & "Greg" & vbTab & "2:00")
			fpSpread1.Sheets(0).SetClip(7, 0, 1, 5, "VS Live" & vbTab & "New York" & vbTab & "Greg" & vbTab & "Jim" & vbTab & "2:00")
			fpSpread1.Sheets(0).SetClip(8, 0, 1, 5, "VS Live" & vbTab & "New York" & vbTab & "Greg" & vbTab & "Jim" & vbTab & "3:00")
			fpSpread1.Sheets(0).SetClip(9, 0, 1, 5, "VS Live" & vbTab & "New York" & vbTab & "Scott" & vbTab & "Jim" & vbTab & "4:00")
			fpSpread1.Sheets(0).SetClip(10, 0, 1, 5, "PRN" & vbTab & "Raleigh" & vbTab & "Scott" & vbTab & "Scott" & vbTab & "7:00")
			fpSpread1.Sheets(0).SetClip(11, 0, 1, 5, "PRN" & vbTab & "Cary" & vbTab & "Jenny" & vbTab & "Ryan" & vbTab & "6:00")
		End Sub

		Private Sub radioButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioButton1.Click
			' An index of -1 applies the policy to every column, and to every row on the next
			' line.
			fpSpread1.Sheets(0).SetColumnMerge(-1, MergePolicy.None)
			fpSpread1.Sheets(0).SetRowMerge(-1, MergePolicy.None)
			' Widens the control by one pixel, forcing a resize so the new policy is redrawn;
			' every click adds another pixel.
			fpSpread1.SetBounds(fpSpread1.Bounds.X, fpSpread1.Bounds.Y, fpSpread1.Bounds.Width + 1, fpSpread1.Bounds.Height)
		End Sub

		Private Sub radioButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioButton2.Click
			fpSpread1.Sheets(0).SetColumnMerge(-1, MergePolicy.None)
			' Always joins neighbouring cells with equal values along each row, such as the two
			' "Scott" cells in row 0.
			fpSpread1.Sheets(0).SetRowMerge(-1, MergePolicy.Always)
			fpSpread1.SetBounds(fpSpread1.Bounds.X, fpSpread1.Bounds.Y, fpSpread1.Bounds.Width + 1, fpSpread1.Bounds.Height)
		End Sub

		Private Sub radioButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioButton3.Click
			fpSpread1.Sheets(0).SetRowMerge(-1, MergePolicy.None)
			' Joins equal values down each column, such as "New York" in rows 6 to 9.
			fpSpread1.Sheets(0).SetColumnMerge(-1, MergePolicy.Always)
			fpSpread1.SetBounds(fpSpread1.Bounds.X, fpSpread1.Bounds.Y, fpSpread1.Bounds.Width + 1, fpSpread1.Bounds.Height)
		End Sub

	End Class
End Namespace
