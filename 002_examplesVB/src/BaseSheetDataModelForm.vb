' Demonstrates a spreadsheet control's data model API. Each menu handler casts the active sheet's
' data model to BaseSheetDataModel, writes to cell (0,0) or resizes the model, reads the result
' back, and appends it to the list box. Only MenuItem12 stores the model in the form-level
' WithEvents field, so change notifications are logged only after that item has run. MenuItem13
' resets the control and empties the list.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Public Class BaseSheetDataModelForm

	''' <summary>
	''' Nothing until MenuItem12 assigns it. Assigning a WithEvents field attaches
	''' FpSpread1_DataModelChanged to that model's Changed event, and reassigning it detaches the
	''' handler from the previous model.
	''' </summary>
	Friend WithEvents model As BaseSheetDataModel

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

	Private Sub MenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
		' CType throws InvalidCastException if the active sheet's data model is not a
		' BaseSheetDataModel. This local shadows the field, so it never affects event wiring.
		Dim model As BaseSheetDataModel = CType(FpSpread1.ActiveSheet.Models.Data, BaseSheetDataModel)
		model.SetNote(0, 0, "Test Note")
		Dim NoteText As String = model.GetNote(0, 0)
		ListBox1.Items.Add(NoteText)
	End Sub

	Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
		Dim model As BaseSheetDataModel = CType(FpSpread1.ActiveSheet.Models.Data, BaseSheetDataModel)
		model.SetTag(0, 0, "TestTag")
		Dim tag As Object = model.GetTag(0, 0)
		ListBox1.Items.Add(tag.ToString())
	End Sub

	Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
		Dim model As BaseSheetDataModel = CType(FpSpread1.ActiveSheet.Models.Data, BaseSheetDataModel)
		model.SetValue(0, 0, "TestValue")
		Dim value As Object = model.GetValue(0, 0)
		ListBox1.Items.Add(value.ToString())
	End Sub

	Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
		Dim model As BaseSheetDataModel = CType(FpSpread1.ActiveSheet.Models.Data, BaseSheetDataModel)
		model.SetValue(0, 0, "TestEditable")
		' A value is written first so the cell has content when its editability is queried.
		Dim isedit As Boolean = model.IsEditable(0, 0)
		ListBox1.Items.Add(isedit.ToString())
	End Sub

	Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
		Dim model As BaseSheetDataModel = CType(FpSpread1.ActiveSheet.Models.Data, BaseSheetDataModel)
		model.SetValue(0, 0, "Test Empty")
		' IsEmpty takes no cell, so it reports on the whole model rather than on cell (0,0).
		Dim isempty As Boolean = model.IsEmpty()
		ListBox1.Items.Add(isempty.ToString())
	End Sub

	Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
		Dim model As BaseSheetDataModel = CType(FpSpread1.ActiveSheet.Models.Data, BaseSheetDataModel)
		model.SetValue(0, 0, "Test RowUsed")
		Dim rowUsed As Boolean = model.IsRowUsed(0)
		ListBox1.Items.Add(rowUsed.ToString())
	End Sub

	Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
		Dim id As Guid = Guid.NewGuid()
		Dim model As BaseSheetDataModel = CType(FpSpread1.ActiveSheet.Models.Data, BaseSheetDataModel)
		' This overload also receives a Guid, but only the plain value is read back and shown.
		model.SetValue(0, 0, "Test Value", id)
		Dim value As Object = model.GetValue(0, 0)
		ListBox1.Items.Add(value.ToString())
	End Sub

	Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
		Dim model As BaseSheetDataModel = CType(FpSpread1.ActiveSheet.Models.Data, BaseSheetDataModel)
		model.ColumnCount = 5
		model.RowCount = 5
	End Sub

	Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
		Dim model As BaseSheetDataModel = CType(FpSpread1.ActiveSheet.Models.Data, BaseSheetDataModel)
		model.ColumnCount = 5
		model.RowCount = 5
		model.SetValue(0, 0, "Not Empty")
		' With a 5x5 model and only (0,0) filled, both counts show the effect of that single
		' value. The column count is listed first, then the row count.
		Dim nonEmptyCol As Integer = model.NonEmptyColumnCount
		Dim nonEmptyRow As Integer = model.NonEmptyRowCount
		ListBox1.Items.AddRange(New Object() {nonEmptyCol.ToString(), nonEmptyRow.ToString()})
	End Sub

	Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
		' Assigns the field rather than a local, so the ColumnCount change on the next line
		' already raises Changed into the list box.
		model = CType(FpSpread1.ActiveSheet.Models.Data, BaseSheetDataModel)
		model.ColumnCount = 5
	End Sub

	''' <summary>
	''' Despite its name, this handles Changed on the model field, not an event of the spread
	''' control.
	''' </summary>
	Private Sub FpSpread1_DataModelChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetDataModelEventArgs) Handles model.Changed
		ListBox1.Items.Add("Changed Event Fired")
	End Sub

	Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
		FpSpread1.Reset()
		ListBox1.Items.Clear()
	End Sub

	Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
	End Sub
End Class
