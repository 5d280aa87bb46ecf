' Demonstrates per-column properties on the column axis model of FpSpread1's active sheet. Each
' menu handler fetches that model afresh, sets one property on a fixed column index and adds the
' read-back value to ListBox1, so the list builds up a history of results across clicks. Only
' MenuItem16 assigns the shared model field, which wires its Changed event to a handler that
' writes "Fired" into the sheet. MenuItem17 resets the spread, clearing what earlier clicks set.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Class BaseSheetAxisModelForm

  ''' <summary>
  ''' Stays Nothing until MenuItem16 assigns it. Because it is declared WithEvents, that assignment
  ''' is what attaches FpSpread1_AxisModelChanged, so no "Fired" appears before then.
  ''' </summary>
  Friend WithEvents model As FarPoint.Win.Spread.Model.BaseSheetAxisModel

  Public Sub New()
      InitializeComponent()
  End Sub

  Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

  End Sub

  ''' <summary>
  ''' Reacts only to the axis model held in the model field and marks the change by writing text
  ''' into row 2, column 0 of the active sheet.
  ''' </summary>
  Private Sub FpSpread1_AxisModelChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.Model.SheetAxisModelEventArgs) Handles model.Changed
      FpSpread1.ActiveSheet.SetValue(2, 0, "Fired")
  End Sub
  Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
      Dim BaseSheetAxisModel As BaseSheetAxisModel = FpSpread1.ActiveSheet.Models.ColumnAxis
      ' Column 1's merge policy is set and read back, so the list shows the enum member name from
      ' ToString.
      BaseSheetAxisModel.SetMergePolicy(1, MergePolicy.Always)
      Me.ListBox1.Items.Add(BaseSheetAxisModel.GetMergePolicy(1).ToString)
  End Sub
  Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
      Dim BaseSheetAxisModel As BaseSheetAxisModel = FpSpread1.ActiveSheet.Models.ColumnAxis
      ' Flags column 2 for a page break and echoes the stored Boolean.
      BaseSheetAxisModel.SetPageBreak(2, True)
      Me.ListBox1.Items.Add(BaseSheetAxisModel.GetPageBreak(2).ToString)
  End Sub
  Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
      Dim BaseSheetAxisModel As BaseSheetAxisModel = FpSpread1.ActiveSheet.Models.ColumnAxis
      BaseSheetAxisModel.SetResizable(1, True)
      Dim result As Boolean = BaseSheetAxisModel.GetResizable(1)
      Me.ListBox1.Items.Add(result.ToString)
  End Sub
  Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
      Dim BaseSheetAxisModel As BaseSheetAxisModel = FpSpread1.ActiveSheet.Models.ColumnAxis
      BaseSheetAxisModel.SetSize(2, 80)
      Dim result As Integer = BaseSheetAxisModel.GetSize(2)
      Me.ListBox1.Items.Add(result.ToString)
      ' Sets the size of the column at index 2 to 80. 
  End Sub
  Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
      Dim BaseSheetAxisModel As BaseSheetAxisModel = FpSpread1.ActiveSheet.Models.ColumnAxis
      ' The read-back SortIndicator enum is shown by name, such as Ascending.
      BaseSheetAxisModel.SetSortIndicator(2, SortIndicator.Ascending)
      Dim result As SortIndicator = BaseSheetAxisModel.GetSortIndicator(2)
      Me.ListBox1.Items.Add(result.ToString)
  End Sub
  Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
      Dim BaseSheetAxisModel As BaseSheetAxisModel = FpSpread1.ActiveSheet.Models.ColumnAxis
      BaseSheetAxisModel.SetTag(2, "Tag")
      ' The tag was set just above, so the returned Object is not Nothing when ToString is called
      ' on it.
      Dim result As Object = BaseSheetAxisModel.GetTag(2)
      Me.ListBox1.Items.Add(result.ToString)
  End Sub
  Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
      Dim BaseSheetAxisModel As BaseSheetAxisModel = FpSpread1.ActiveSheet.Models.ColumnAxis
      ' Hides column 2, and the read-back shows False.
      BaseSheetAxisModel.SetVisible(2, False)
      Dim result As Boolean = BaseSheetAxisModel.GetVisible(2)
      Me.ListBox1.Items.Add(result.ToString)
  End Sub
  Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
      Dim BaseSheetAxisModel As BaseSheetAxisModel = FpSpread1.ActiveSheet.Models.ColumnAxis
      ' The result depends on what earlier clicks have set, because the model keeps its values
      ' until MenuItem17 resets the spread.
      Dim result As Boolean = BaseSheetAxisModel.IsEmpty
      Me.ListBox1.Items.Add(result.ToString)
  End Sub
  Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
      Dim BaseSheetAxisModel As BaseSheetAxisModel = FpSpread1.ActiveSheet.Models.ColumnAxis
      BaseSheetAxisModel.SetSize(0, 80)
      ' Reports whether column 0 has an explicitly set size rather than a default. It is asked
      ' straight after SetSize.
      Dim result As Boolean = BaseSheetAxisModel.IsPropertySet(0, SheetAxisProperty.Size)
      Me.ListBox1.Items.Add(result.ToString)
  End Sub
  Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
      Dim BaseSheetAxisModel As BaseSheetAxisModel = FpSpread1.ActiveSheet.Models.ColumnAxis
      Dim result As Boolean
      BaseSheetAxisModel.SetSize(0, 80)
      ' Clears the size just set on column 0, so this check shows the state after the reset, as a
      ' contrast to MenuItem12.
      BaseSheetAxisModel.ResetProperty(0, SheetAxisProperty.Size)
      result = BaseSheetAxisModel.IsPropertySet(0, SheetAxisProperty.Size)
      Me.ListBox1.Items.Add(result.ToString)
  End Sub
  '属性
  Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
      Dim BaseSheetAxisModel As BaseSheetAxisModel = FpSpread1.ActiveSheet.Models.ColumnAxis
      ' Count is the number of entries along the column axis.
      Dim result As Integer = BaseSheetAxisModel.Count
      Me.ListBox1.Items.Add(result.ToString)
  End Sub
  '事件
  Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
      ' Assigning the WithEvents field hooks Changed, so the SetSize that follows can reach
      ' FpSpread1_AxisModelChanged.
      model = FpSpread1.ActiveSheet.Models.ColumnAxis
      model.SetSize(0, 120)
  End Sub
  '恢复
  Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
      ' Every other handler fetches ColumnAxis again when clicked, so after this reset they act on
      ' whatever model the sheet then holds.
      FpSpread1.Reset()
  End Sub

End Class
