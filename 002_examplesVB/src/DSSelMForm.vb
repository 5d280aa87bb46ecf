' Each menu handler here shows one operation of a spreadsheet selection model on the active sheet
' of FpSpread1 and writes any result into ListBox1. Most handlers first build a new
' DefaultSheetSelectionModel and put it on the active sheet, so each click throws away the
' previous model and its selection; MenuItem21 instead reuses the model already on the sheet.
' MenuItem14 writes the selection to myser.xml in the startup folder inside a Selection element,
' and MenuItem6 reads that element back, so 14 has to run before 6 or 6 does nothing. MenuItem26
' resets the spread and empties the list.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Imports System.IO
Imports System.Xml

Public Class DSSelMForm

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
		'创建DefaultSheetSelectionModel对象
		Dim dssel As New DefaultSheetSelectionModel()
		' The new model replaces the sheet's current selection model, so any earlier selection is
		' dropped before the range below is added.
		FpSpread1.ActiveSheet.Models.Selection = dssel

		'设置选择的单元格
		dssel.AddSelection(0, 0, 3, 4)
	End Sub

	Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
		Dim dssel As New DefaultSheetSelectionModel
		FpSpread1.ActiveSheet.Models.Selection = dssel

		' This makes the same selection as MenuItem2.
		dssel.AddSelection(0, 0, 3, 4)
	End Sub

	Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
		Dim dssel As New DefaultSheetSelectionModel
		FpSpread1.ActiveSheet.Models.Selection = dssel
		' The range is selected before the prompt so the user can see what would be cleared;
		' answering No leaves it in place.
		dssel.AddSelection(0, 0, 3, 4)
		Dim res as DialogResult
		res=MessageBox.Show("是否清除选择??","清除",MessageBoxButtons.YesNo)
		If res=DialogResult.Yes then
		 'ClearSelection
		 dssel.ClearSelection()
		end if
	End Sub

	Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
		'反序列化
		Dim dssel As New DefaultSheetSelectionModel()
		FpSpread1.ActiveSheet.Models.Selection = dssel
		dssel.AddSelection(0, 0, 3, 4)
		Dim myxml As New XmlDocument
		' The file is only created by MenuItem14; if it is missing the handler returns quietly,
		' with the range above already selected.
		If Not File.Exists(Application.StartupPath + "\myser.xml") Then Exit Sub
		myxml.Load(Application.StartupPath + "\myser.xml")
		Dim xnode As XmlNode = myxml.FirstChild
		' The first top-level node is the XML declaration written by WriteStartDocument, so the
		' loop walks siblings until it reaches the Selection element written in MenuItem14.
		While Not xnode.Name.Equals("Selection")
			xnode = xnode.NextSibling
		End While

		Dim msreader As New XmlNodeReader(xnode)
		' Read moves the reader onto the Selection element itself before it is passed to
		' Deserialize.
		msreader.Read()
		Dim b As Boolean = dssel.Deserialize(msreader)
		' The Boolean returned by Deserialize is shown as-is in the list.
		ListBox1.Items.Add(b)

	End Sub

	Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
		'扩展选择
		Dim dssel As New DefaultSheetSelectionModel()
		FpSpread1.ActiveSheet.Models.Selection = dssel
		' No range or anchor is set on the new model first, so the extension starts from whatever
		' anchor the model holds by default.
		dssel.ExtendSelection(6, 7)
	End Sub

	Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
		'返回枚举数
		Dim dssel As New DefaultSheetSelectionModel
		FpSpread1.ActiveSheet.Models.Selection = dssel
		' MoveNext on a fresh enumerator returns True only if the model holds at least one range;
		' nothing was added here, so this shows whether a new model starts out empty.
		ListBox1.Items.Add(dssel.GetEnumerator().MoveNext().ToString())
	End Sub

	Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
		Dim dssel As New DefaultSheetSelectionModel()
		FpSpread1.ActiveSheet.Models.Selection = dssel
		' Starting at row 0 and column 0 with a count of 3 covers indexes 0, 1 and 2, so row 2 and
		' column 2 are the last ones inside and both checks below should list True.
		dssel.AddSelection(0, 0, 3, 3)
		Dim t1 As Boolean = dssel.IsAnyCellInColumnSelected(2)
		Dim t2 As Boolean = dssel.IsAnyCellInRowSelected(2)
		ListBox1.Items.AddRange(New Object() {t1.ToString(), t2.ToString()})
	End Sub

	Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
		' This handler repeats MenuItem9 step for step.
		Dim dssel As New DefaultSheetSelectionModel()
		FpSpread1.ActiveSheet.Models.Selection = dssel
		dssel.AddSelection(0, 0, 3, 3)
		Dim t1 As Boolean = dssel.IsAnyCellInColumnSelected(2)
		Dim t2 As Boolean = dssel.IsAnyCellInRowSelected(2)
		ListBox1.Items.AddRange(New Object() {t1.ToString(), t2.ToString()})
	End Sub

	Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
		Dim dssel As New DefaultSheetSelectionModel()
		FpSpread1.ActiveSheet.Models.Selection = dssel
		dssel.AddSelection(0, 0, 3, 3)
		' A range was just added, so IsEmpty reports on a model that is not empty.
		Dim t As Boolean = dssel.IsEmpty()

		ListBox1.Items.Add(t.ToString())
	End Sub

	Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
		Dim dssel As New DefaultSheetSelectionModel()
		FpSpread1.ActiveSheet.Models.Selection = dssel
		dssel.AddSelection(0, 0, 3, 3)
		' Cell (2, 2) is the bottom-right corner of the three-by-three range added above.
		Dim Selected As Boolean = dssel.IsSelected(2, 2)
		ListBox1.Items.Add(Selected.ToString())
	End Sub

	Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
		Dim newSelection As New DefaultSheetSelectionModel
		FpSpread1.ActiveSheet.Models.Selection = newSelection
		newSelection.AddSelection(0, 0, 3, 4)
		Dim res as DialogResult
		res = MessageBox.Show("是否移除选择??", "移除", MessageBoxButtons.YesNo)
		If res = DialogResult.Yes Then
		  'RemoveSelection
		  newSelection.RemoveSelection(0, 0, 3, 4)
		End If
    End Sub

	Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
		'序列化
		Dim dssel As New DefaultSheetSelectionModel()
		FpSpread1.ActiveSheet.Models.Selection = dssel
		dssel.AddSelection(0, 0, 3, 3)
		Dim myRTF As String = Application.StartupPath + "\myser.xml"

		' FileMode.Create overwrites any earlier myser.xml, so only the latest selection is kept.
		Dim fs As System.IO.Stream = File.Open(myRTF, FileMode.Create)
		Dim writer As New XmlTextWriter(fs, System.Text.Encoding.UTF8)
		writer.Formatting = System.Xml.Formatting.Indented
		writer.Indentation = 2
		writer.WriteStartDocument()
		' MenuItem6 finds the data by this element name, so both handlers must use the same name.
		writer.WriteStartElement("Selection")
		dssel.Serialize(writer)
		writer.WriteEndElement()
		writer.WriteEndDocument()
		' Closing the writer also flushes and closes the file stream fs; without it the file could
		' be left incomplete or locked.
		writer.Close()
	End Sub

	Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
		Dim newSelection As New DefaultSheetSelectionModel()
		FpSpread1.ActiveSheet.Models.Selection = newSelection
		'设置Anchor
		newSelection.SetAnchor(1, 1)
		newSelection.ExtendSelection(4, 4)
	End Sub

	Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
	  '设置选择
		Dim newSelection As New DefaultSheetSelectionModel()
		FpSpread1.ActiveSheet.Models.Selection = newSelection
		' SetSelection replaces what the model holds, unlike AddSelection, which adds another
		' range.
		newSelection.SetSelection(0, 0, 5, 5)
	End Sub

	Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
	  Dim model as New DefaultSheetSelectionModel()
		FpSpread1.ActiveSheet.Models.Selection = model
		model.SetSelection(0,0,5,5)
		' The anchor is read after SetSelection, so it reflects the range just set.
		Dim c as Integer = model.AnchorColumn
		Dim r as integer = model.AnchorRow

		ListBox1.Items.AddRange(New Object() {c.ToString(), r.ToString()})
	End Sub

	Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
	    Dim model as New DefaultSheetSelectionModel()
	    FpSpread1.ActiveSheet.Models.Selection=model
	    model.SetSelection(0,0,5,5)
	    ' This handler repeats MenuItem18, with clearer local names.
	    Dim AnchorColumn as Integer = model.AnchorColumn
	    Dim AnchorRow as Integer = model.AnchorRow

	    ListBox1.Items.AddRange(New Object() {AnchorColumn.ToString(),AnchorRow.ToString()})
	End Sub

	Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
		Dim model As DefaultSheetSelectionModel = New DefaultSheetSelectionModel()
		FpSpread1.ActiveSheet.Models.Selection = model
		model.SetSelection(0, 0, 5, 5)
		Dim c As integer
		' The count is read after a single SetSelection call on a new model.
		c = model.Count
		ListBox1.Items.Add(c.ToString())
	End Sub

	Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
	  '设置选择
	  Dim dssel as DefaultSheetSelectionModel = CType(FpSpread1.ActiveSheet.Models.Selection, DefaultSheetSelectionModel)
	  dssel.SetSelection(0,0,3,3)
	  Dim range as CellRange = dssel.Item(0)
	  
	  'index=0
	  'index Greater than the index that collection has ,it will be error
	  ListBox1.Items.Add(range.ToString())
	End Sub

	Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
	  'LeadColumn
      Dim dssel as New DefaultSheetSelectionModel()
      FpSpread1.ActiveSheet.Models.Selection = dssel
      dssel.SetSelection(0,0,3,3)
      ' The lead cell is read right after SetSelection, so it comes from the range just set.
      Dim LeadColumn as integer = dssel.LeadColumn
      Dim LeadRow as integer = dssel.LeadRow
     
      ListBox1.Items.AddRange(New Object() {LeadColumn.ToString(),LeadRow.ToString()})
    End Sub

	Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) handles MenuItem23.Click
	  
	    Dim dssel as New defaultsheetselectionmodel()
	    FpSpread1.ActiveSheet.Models.Selection = dssel
	    dssel.SetSelection(0,0,3,3)
	    'row,column
	    Dim LeadColumn as integer = dssel.LeadColumn
	    Dim LeadRow as integer = dssel.LeadRow
	    
	    ListBox1.Items.AddRange(New Object() {LeadColumn.ToString(),LeadRow.ToString()})
	  End Sub

	Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) handles MenuItem24.Click
	    Dim dssel as new defaultsheetselectionmodel()
      FpSpread1.ActiveSheet.Models.Selection = dssel
      ' The policy only affects later selections the user makes with the mouse or keyboard; no
      ' range is set in code.
      dssel.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
      MessageBox.Show("You can select any single item, a range, or a multiple ranges", "SelectionPolicy", MessageBoxButtons.OK)
    End Sub

	Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) handles MenuItem25.Click
	    Dim dssel as new defaultsheetselectionmodel()
	    FpSpread1.ActiveSheet.Models.Selection=dssel
	    
	    'SelectionUnit changes the selection behaviour of the entire spreadsheet.

	    dssel.SelectionUnit=FarPoint.Win.Spread.Model.SelectionUnit.Row
	    MessageBox.Show("You can select cells or rows, but not columns.", "SelectionPolicy", MessageBoxButtons.OK)
	End Sub

	Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
	  ' Reset returns the spread to its starting state, which also discards the selection models
	  ' put in place by the other handlers.
	  FpSpread1.Reset()
	  ListBox1.Items.Clear()
	End Sub
End Class
