''' <summary>
''' A demo form whose menu handlers each drive the active sheet's selection model on the spread
''' control through one call pattern, then report the result in Label1 or a Yes/No message box. Each
''' handler fetches the model again from FpSpread1.ActiveSheet.Models.Selection instead of keeping
''' it, so all handlers act on whatever that property returns at click time. Ranges added by earlier
''' clicks are not cleared first, so one demo can affect what a later one reports. The issm field is
''' the only shared state. Its Changed event updates Label1, but only after MenuItem21 has assigned
''' the field.
''' </summary>
Public Class ISheetSelectionModelForm
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	''' <summary>
	''' Declared WithEvents so that issm_Changed is attached to whichever model object is assigned
	''' here; while it is Nothing, no change events reach the form.
	''' </summary>
	Dim WithEvents issm As FarPoint.Win.Spread.Model.ISheetSelectionModel

#End Region

	Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
		' Resets the control and empties both output controls, so later demos start without
		' earlier results.
		FpSpread1.Reset()
		Label1.Text = ""
		ListBox1.Items.Clear()
	End Sub

	Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection

		sm.AddSelection(0, 0, 2, 2)
	End Sub

	Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
		' The policy is set to MultiRange first, so the model is already in multi-range mode when
		' the second range is added.
		FpSpread1.ActiveSheet.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection
		Dim dlg As DialogResult
		sm.AddSelection(0, 0, 2, 2)
		sm.AddSelection(3, 0, 3, 2)

		' The message box is modal, so the user sees both ranges on the sheet before choosing; on
		' No they stay selected.
		dlg = MessageBox.Show("是否清除选择?", "清除", MessageBoxButtons.YesNo)

		If dlg = DialogResult.Yes Then
			sm.ClearSelection()
		End If
	End Sub

	Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
		Dim dlg As DialogResult
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection
		sm.AddSelection(0, 0, 2, 2)
		' The first range is shown before the question, so the user can compare it with the
		' extended selection that follows a Yes.
		dlg = MessageBox.Show("是否扩展选择?", "扩展", MessageBoxButtons.YesNo)

		If dlg = DialogResult.Yes Then
			sm.ExtendSelection(4, 4)
		End If
	End Sub

	Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection
		FpSpread1.ActiveSheet.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
		sm.AddSelection(0, 0, 2, 2)
		sm.AddSelection(3, 0, 3, 2)

		Dim myenu As IEnumerator = sm.GetEnumerator()

		' Only the first range is read. If the model holds none, MoveNext returns False and Label1
		' keeps its old text.
		If myenu.MoveNext() Then
			Dim cr As FarPoint.Win.Spread.Model.CellRange = CType(myenu.Current, FarPoint.Win.Spread.Model.CellRange)
			Label1.Text = "First selection is Col - " & cr.Column & " Row - " & cr.Row & " Col2 - " & cr.ColumnCount & " Row2 - " & cr.RowCount

		End If
	End Sub

	Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection
		sm.AddSelection(0, 0, 4, 4)
		' Both start indexes are 0 and both extents are 4, so index 2 falls inside the range on
		' either axis.
		Dim b1 As Boolean = sm.IsAnyCellInColumnSelected(2)
		Dim b2 As Boolean = sm.IsAnyCellInRowSelected(2)
		Label1.Text = "Is there a cell in column 2 selected = " & b1.ToString() & ".  Is there a cell in row 2 selected = " & b2.ToString() & "."
	End Sub

	Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection
		sm.AddSelection(0, 0, 4, 4)
		' The label prints IsEmpty's result right after a range was added.
		Dim b As Boolean = sm.IsEmpty()
		Label1.Text = "Are there any selections in the model = " & b.ToString()
	End Sub

	Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection
		sm.AddSelection(0, 0, 4, 4)
		' Row 1 and column 2 both fall between the range's 0 start and its extent of 4.
		Dim b As Boolean = sm.IsSelected(1, 2)
		Label1.Text = "Is the cell selected = " & b.ToString()
	End Sub

	Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection
		sm.AddSelection(0, 0, 2, 2)
		Dim dlg As DialogResult

		dlg = MessageBox.Show("你想移除这个选择区域吗？", "RemoveSelection", MessageBoxButtons.YesNo)

		If dlg = DialogResult.Yes Then
			' The same four arguments given to AddSelection above are passed here, naming the
			' range to take out.
			sm.RemoveSelection(0, 0, 2, 2)
		End If
	End Sub

	Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection
		sm.AddSelection(0, 0, 2, 2)
		Dim dlg As DialogResult

		dlg = MessageBox.Show("你想设置锚吗？", "SetAnchor", MessageBoxButtons.YesNo)

		If dlg = DialogResult.Yes Then
			' The anchor is set before ExtendSelection, so the extension is taken from cell (1,
			' 1).
			sm.SetAnchor(1, 1)
			sm.ExtendSelection(3, 3)
		End If
	End Sub

	Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection
		Dim dlg As DialogResult

		dlg = MessageBox.Show("你想设置这个选择区域？", "SetSelection", MessageBoxButtons.YesNo)

		If dlg = DialogResult.Yes Then
			sm.SetSelection(0, 0, 3, 3)
		End If
	End Sub

	Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection
		' SetSelection replaces the selection, so the anchor read below comes from this range and
		' not from earlier clicks.
		sm.SetSelection(0, 0, 2, 2)
		Dim ac As Integer = sm.AnchorColumn
		Dim ar As Integer = sm.AnchorRow
		Label1.Text = "The anchor column is " & ac.ToString() & " - The anchor row is " & ar.ToString()
	End Sub

	Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection
		FpSpread1.ActiveSheet.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
		sm.AddSelection(0, 0, 2, 2)
		sm.AddSelection(3, 0, 2, 2)
		Dim count As Integer = sm.Count
		Label1.Text = "The number of selections in the model is " & count.ToString()
	End Sub

	Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection
		' Multi-range mode is needed here so that the second AddSelection produces the entry at
		' index 1 that Item reads below.
		FpSpread1.ActiveSheet.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
		sm.AddSelection(0, 0, 2, 2)
		sm.AddSelection(3, 2, 2, 4)
		Dim cr As FarPoint.Win.Spread.Model.CellRange = sm.Item(1)
		Label1.Text = "The first column in the second selection is " & cr.Column.ToString()
	End Sub

	Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection
		sm.SetSelection(1, 1, 3, 4)
		Dim lc As Integer = sm.LeadColumn
		Dim lr As Integer = sm.LeadRow
		Label1.Text = "The lead column in the selection is " & lc.ToString() & " and the lead row is " & lr.ToString()
	End Sub

	Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
		Dim sm As FarPoint.Win.Spread.Model.ISheetSelectionModel = FpSpread1.ActiveSheet.Models.Selection
		' The policy and unit are set on the model itself, not on ActiveSheet. They stay in force
		' for later user selections and demos until something changes them.
		sm.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
		sm.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Column
		MessageBox.Show("You are only able to select columns.  Try and select a row or the whole sheet", "SelectionPolicy/Unit", MessageBoxButtons.OK)
	End Sub

	Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
		' Each click assigns the field again, and WithEvents moves the Changed handler to the
		' newly returned object.
		issm = FpSpread1.ActiveSheet.Models.Selection
		issm.AddSelection(0, 0, 3, 3)
	End Sub

	Private Sub issm_Changed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetSelectionModelEventArgs) Handles issm.Changed
		' This runs for any change to the wired model, whether it comes from a menu demo or from
		' the user clicking cells.
		Label1.Text = "模式已经更改！!!"
	End Sub
End Class
