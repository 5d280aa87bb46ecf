' Shows how the currency cell's positive-format option changes how one fixed amount is displayed.
' Each format menu handler builds a new currency cell type with the same symbol and a different
' placement, and assigns it to the top-left cell of the active sheet. It then writes 435.45 into
' that cell and copies the menu item's caption into the label. The last handler resets the whole
' spreadsheet.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class CurrencyPosForm

	''' <summary>
	''' InitializeComponent creates the spreadsheet, label and menu items that the Handles clauses
	''' and handlers below rely on, so it must run before anything else touches them.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
		' A fresh cell type is built on every click and replaces whatever type the cell had, so no
		' earlier choice carries over.
		Dim celltype As New CurrencyCellType
		celltype.PositiveFormat = CurrencyPositiveFormat.CurrencySymbolAfter
		celltype.CurrencySymbol = Chr(163)
		FpSpread1.ActiveSheet.Cells(0, 0).CellType = celltype
		FpSpread1.ActiveSheet.Cells(0, 0).Value = 435.45
		Label1.Text = MenuItem2.Text
	End Sub
	Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
		Dim celltype As New CurrencyCellType
		celltype.PositiveFormat = CurrencyPositiveFormat.CurrencySymbolAfterWithSpace
		celltype.CurrencySymbol = Chr(163)
		FpSpread1.ActiveSheet.Cells(0, 0).CellType = celltype
		FpSpread1.ActiveSheet.Cells(0, 0).Value = 435.45
		Label1.Text = MenuItem3.Text
	End Sub
	Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
		Dim celltype As New CurrencyCellType
		celltype.PositiveFormat = CurrencyPositiveFormat.CurrencySymbolBefore
		celltype.CurrencySymbol = Chr(163)
		FpSpread1.ActiveSheet.Cells(0, 0).CellType = celltype
		FpSpread1.ActiveSheet.Cells(0, 0).Value = 435.45
		Label1.Text = MenuItem4.Text
	End Sub
	Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
		Dim celltype As New CurrencyCellType
		celltype.PositiveFormat = CurrencyPositiveFormat.CurrencySymbolBeforeWithSpace
		celltype.CurrencySymbol = Chr(163)
		FpSpread1.ActiveSheet.Cells(0, 0).CellType = celltype
		FpSpread1.ActiveSheet.Cells(0, 0).Value = 435.45
		Label1.Text = MenuItem5.Text
	End Sub
	Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
		Dim celltype As New CurrencyCellType
		celltype.PositiveFormat = CurrencyPositiveFormat.UseRegional
		celltype.CurrencySymbol = Chr(163)
		FpSpread1.ActiveSheet.Cells(0, 0).CellType = celltype
		FpSpread1.ActiveSheet.Cells(0, 0).Value = 435.45
		Label1.Text = MenuItem6.Text
	End Sub
	Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
		' Reset returns the spreadsheet to its defaults, clearing the cell type and value set
		' above, but Label1 keeps the caption of the last format chosen.
		FpSpread1.Reset()
	End Sub

End Class
