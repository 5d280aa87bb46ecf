' Each menu handler builds a new ButtonCellType, sets one or a few of its appearance or behaviour
' properties, and assigns it to cell (0,0) of the active sheet of FpSpread1, replacing whatever
' cell type was there. The handlers share no state apart from that cell and the sheet. MenuItem14
' resets the active sheet to undo them, and the items can be picked in any order.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Public Class ButtonCellTypeForm

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	private sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
		' A fresh instance is built on every click instead of editing the cell's current type, so
		' settings from an earlier menu choice do not carry over once this one is assigned.
		Dim t As New ButtonCellType
		t.ButtonColor = Color.Blue
		FpSpread1.ActiveSheet.Cells(0,0).CellType = t
	End Sub

	private sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
		Dim t As New ButtonCellType
		t.DarkColor = Color.Blue
		FpSpread1.ActiveSheet.Cells(0,0).CellType = t
	End Sub

	private sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
		Dim t As New ButtonCellType
		t.LightColor = Color.Blue
		FpSpread1.ActiveSheet.Cells(0,0).CellType = t
	End Sub

	private sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
		Dim t As New ButtonCellType
		' The relative path is resolved against the process's current directory; Image.FromFile
		' throws if the file is absent, and then the cell keeps its previous type.
		t.Picture = Image.FromFile("..\bin\up.gif")
		FpSpread1.ActiveSheet.Cells(0,0).CellType = t
	End Sub

	private sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
		Dim t As New ButtonCellType
		t.PictureDown = Image.FromFile("..\bin\down.gif")
		FpSpread1.ActiveSheet.Cells(0,0).CellType = t
	End Sub

	private sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
		Dim t As New ButtonCellType
		t.ShadowSize = 3
		FpSpread1.ActiveSheet.Cells(0,0).CellType = t
	End Sub

	private sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
		Dim t As New ButtonCellType
		t.Text = "Push"
		FpSpread1.ActiveSheet.Cells(0,0).CellType = t
	End Sub

	private sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
		Dim t As New ButtonCellType
		t.Picture = image.FromFile("..\bin\up.gif")
		t.Text = "UP"
		' The integer is cast straight to ButtonTextAlign, and CType does no range check, so the
		' value must match a member of that enum.
		t.TextAlign = CType(2, ButtonTextAlign)
		FpSpread1.ActiveSheet.Cells(0,0).CellType = t
	End Sub

	private sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
		Dim t As New ButtonCellType
		' Only TextDown is set, so the button shows this text while pressed; MenuItem12 adds
		' TwoState to the same setup.
		t.TextDown = "Down"
		FpSpread1.ActiveSheet.Cells(0,0).CellType = t
	End Sub

	private sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
		Dim t As New ButtonCellType
		t.TextDown = "Down"
		t.TwoState = True
		FpSpread1.ActiveSheet.Cells(0,0).CellType = t
	End Sub

	private sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
		Dim t As New ButtonCellType
		t.Text = "这个文字太大了来适应这个单元格"
		t.WordWrap = True
		FpSpread1.ActiveSheet.Cells(0,0).CellType = t
		' Word wrap does not grow the row by itself, so row 0 is set to a height of 80 to leave
		' room for the wrapped lines.
		FpSpread1.ActiveSheet.Rows(0).Height = 80
	End Sub

	private sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
		Dim t As New ButtonCellType
		t.Text = "Push"
		t.TextColor = Color.Red
		FpSpread1.ActiveSheet.Cells(0,0).CellType = t
	End Sub

	private sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
		' Resetting the active sheet clears the cell type that the other items placed on cell
		' (0,0).
		FpSpread1.ActiveSheet.Reset
	End Sub

	private sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
	End Sub

End Class
