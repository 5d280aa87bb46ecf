' Demonstrates named expressions on a spreadsheet: each menu handler casts the active sheet's data
' model to ICustomNameSupport, registers names as a constant or as formula text with a base cell,
' and writes a formula that is just the name into a cell. Some handlers then read names back,
' enumerate them, or remove one after confirmation. All handlers add to FpSpread1's active sheet
' without clearing it, so the reset handler returns the sheet, label and list to an empty state
' between demos.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.CalcEngine

Public Class ICNSForm

	Public Sub New()
		InitializeComponent()
	End Sub

	Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
		' Reset clears whatever earlier demos left on the sheet, while the label and list box sit
		' outside it and are cleared separately.
		FpSpread1.Reset()
		Label1.Text = ""
		ListBox1.Items.Clear()
	End Sub

	Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
		Dim data As ICustomNameSupport = CType(FpSpread1.ActiveSheet.Models.Data, ICustomNameSupport)
		' Add a custom name to the spread
		data.AddCustomName("Alpha", New DoubleExpression(20))
		' Indexes are zero-based, so B2 holds the formula "Alpha" and shows the constant 20.
		FpSpread1.ActiveSheet.SetFormula(1, 1, "Alpha")
	End Sub

	Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
		Dim data As ICustomNameSupport = CType(FpSpread1.ActiveSheet.Models.Data, ICustomNameSupport)
		' B2 is both the base cell and where the name is used, so with A1 and A2 set to 10 below
		' it evaluates to 20.
		data.AddCustomName("Alpha", "Sum(A1,A2)", 1, 1)
		FpSpread1.ActiveSheet.SetFormula(1, 1, "Alpha")
		FpSpread1.ActiveSheet.SetValue(0, 0, 10)
		FpSpread1.ActiveSheet.SetValue(1, 0, 10)
	End Sub

	Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
		Dim data As ICustomNameSupport = CType(FpSpread1.ActiveSheet.Models.Data, ICustomNameSupport)
		' Add a custom name to the spread
		data.AddCustomName("Alpha", New DoubleExpression(20))
		FpSpread1.ActiveSheet.SetFormula(1, 1, "Alpha")
		' Get a custom name instance
		Dim expr As Expression = data.GetCustomName("Alpha")
		Label1.Text = "The type of the custom name is " & expr.ToString()
	End Sub

	Private Sub MenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
		Dim data As ICustomNameSupport = CType(FpSpread1.ActiveSheet.Models.Data, ICustomNameSupport)
		data.AddCustomName("Alpha", "Sum(A1,A2)", 1, 1)
		FpSpread1.ActiveSheet.SetFormula(1, 1, "Alpha")
		FpSpread1.ActiveSheet.SetValue(0, 0, 10)
		FpSpread1.ActiveSheet.SetValue(1, 0, 10)
		' The lookup passes the same base cell used when the name was added.
		Label1.Text = "The type of the custom name is " & data.GetCustomName("Alpha", 1, 1).ToString()
	End Sub

	Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
		Dim data As ICustomNameSupport = CType(FpSpread1.ActiveSheet.Models.Data, ICustomNameSupport)
		data.AddCustomName("Alpha", "Sum(A1,A2)", 1, 1)
		data.AddCustomName("Beta", "A1*A2", 2, 2)
		FpSpread1.ActiveSheet.SetFormula(1, 1, "Alpha")
		FpSpread1.ActiveSheet.SetFormula(2, 2, "Beta")
		FpSpread1.ActiveSheet.SetValue(0, 0, 10)
		FpSpread1.ActiveSheet.SetValue(1, 0, 10)
		' Get a custom name enumerator
		Dim enumerator As System.Collections.IEnumerator = data.GetCustomNameEnumerator()
		' Array elements are evaluated left to right, so each Current is read right after the
		' MoveNext before it.
		ListBox1.Items.AddRange(New Object() {enumerator.MoveNext().ToString(), enumerator.Current.ToString(), enumerator.MoveNext().ToString(), enumerator.Current.ToString()})
	End Sub

	Private Sub MenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
		Dim data As ICustomNameSupport = CType(FpSpread1.ActiveSheet.Models.Data, ICustomNameSupport)
		data.AddCustomName("Alpha", "Sum(A1,A2)", 1, 1)
		data.AddCustomName("Beta", "A1*A2", 2, 2)
		FpSpread1.ActiveSheet.SetFormula(1, 1, "Alpha")
		FpSpread1.ActiveSheet.SetFormula(2, 2, "Beta")
		FpSpread1.ActiveSheet.SetValue(0, 0, 10)
		FpSpread1.ActiveSheet.SetValue(1, 0, 10)
		Dim result As DialogResult = MessageBox.Show("是否移除自定义名称?", "移除", MessageBoxButtons.YesNo)
		If result = DialogResult.Yes Then
			data.RemoveCustomName("Alpha")
			' Recalculating makes cells that used the removed name evaluate again.
			FpSpread1.ActiveSheet.RecalculateAll()
		End If
	End Sub
End Class
