' A spreadsheet demo form in which each menu handler shows one operation of the span (merged-cell)
' model. Each handler creates a new DefaultSheetSpanModel and installs it as the active sheet's
' span model. It then adds one or two spans and calls a single model operation: clear, copy, move,
' swap, find, enumerate, serialize or deserialize. Any result is written to ListBox1. Installing a
' new model on every click means spans from earlier clicks never carry over. MenuItem19 writes
' myser.xml to the startup folder and MenuItem10 reads it back, so that file must exist first;
' MenuItem23 resets the grid and empties the list.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.IO
Imports System.Xml

Public Class DSSpanMForm
       Dim model As New DefaultSheetSpanModel

	Public Sub New()
		InitializeComponent()
	End Sub

	Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
           Dim Mode As New DefaultSheetSpanModel
           ' The model is installed on the sheet before it is filled, so the spans below go into
           ' the model the sheet is already using.
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           ' Arguments are row, column, row count, column count: one span anchored at cell (0,0)
           ' that covers rows 0–2 and columns 0–2.
           Mode.Add(0, 0, 3, 3)
	End Sub

	Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
           Dim Mode As New DefaultSheetSpanModel
           ' Same steps as MenuItem2.
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 3, 3)
	End Sub

	Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 3, 3)
		' Answering No leaves the 3×3 span in place.
		Dim result As DialogResult = MessageBox.Show("是否清除跨越", "清除", MessageBoxButtons.YesNo)
		If result = DialogResult.Yes Then
			' With no arguments, Clear empties the whole model.
			Mode.Clear()
		End If
	End Sub

	Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 3, 3)
		Dim result As DialogResult = MessageBox.Show("是否清除跨越", "清除", MessageBoxButtons.YesNo)
		If result = DialogResult.Yes Then
			' This form of Clear takes a range; here it is the same 3×3 block that holds the only
			' span.
			Mode.Clear(0, 0, 3, 3)
		End If
	End Sub

	Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 3, 3)
		' Copies the span from anchor (0,0) to anchor (4,4) over a 3×3 area, giving a second span
		' over rows 4–6 and columns 4–6 while the first stays.
		Mode.Copy(0, 0, 4, 4, 3, 3)
	End Sub

	Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

	End Sub

	Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 3, 3)
           ' Copies the spans in the three columns starting at 0 to the three columns starting at
           ' 4.
           Mode.CopyColumns(0, 4, 3)
	End Sub

	Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 3, 3)
		' Same as the column copy, but by rows: rows 0–2 are copied to rows 4–6.
		Mode.CopyRows(0, 4, 3)
	End Sub

	Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 3, 3)
		Dim xd As XmlDocument = New XmlDocument
		xd.XmlResolver = Nothing
		' Reads the file written by the Serialize entry; until that entry has run there is
		' nothing to load.
		If Not File.Exists(Application.StartupPath + "\myser.xml") Then Exit Sub
		xd.Load(Application.StartupPath + "\myser.xml")
		Dim root As XmlNode = xd.FirstChild
		' The document's first child is the XML declaration written by WriteStartDocument, so the
		' loop steps through siblings until it reaches the Span element.
		Do While (Not root.Name.Equals("Span"))
			root = root.NextSibling
		Loop
		Dim xnr As XmlNodeReader = New XmlNodeReader(root)
		' Moves the reader onto the Span element before the model reads its content.
		xnr.Read()
		Dim bl As Boolean = Mode.Deserialize(xnr)
		' The Boolean returned by Deserialize is what appears in the list.
		Me.ListBox1.Items.Add(bl)
	End Sub

	Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 3, 3)
		' Cell (1,1) lies inside the 3×3 span, so the range returned is the whole span anchored at
		' (0,0).
		Dim cll As CellRange = Mode.Find(1, 1)
		Me.ListBox1.Items.Add(cll.ToString)
	End Sub

	Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 2, 2)
		Mode.Add(4, 0, 2, 2)
		' An enumerator starts before its first item, so MoveNext must run before Current; both
		' results are listed.
		Dim em As IEnumerator = Mode.GetEnumerator
		Me.ListBox1.Items.AddRange(New Object() {em.MoveNext.ToString, em.Current.ToString})
	End Sub

	Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 2, 2)
		Mode.Add(4, 0, 2, 2)
		' This enumerator only walks spans in the range starting at row 4, column 0, so its first
		' item is the second span.
		Dim em As IEnumerator = Mode.GetEnumerator(4, 0, 2, 2)
		Me.ListBox1.Items.AddRange(New Object() {em.MoveNext.ToString, em.Current.ToString})
	End Sub

	Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 2, 2)
		' One span has just been added, so this shows False.
		Dim bl As Boolean = Mode.IsEmpty
		Me.ListBox1.Items.Add(bl.ToString)
	End Sub

	Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 2, 2)
		' Moves the 2×2 span from anchor (0,0) to anchor (4,0).
		Mode.Move(0, 0, 4, 0, 2, 2)
	End Sub

	Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 2, 2)
		' Moves the spans in columns 0–1 to start at column 6.
		Mode.MoveColumns(0, 6, 2)
	End Sub

	Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 2, 2)
		' Moves the spans in rows 0–1 to start at row 4.
		Mode.MoveRows(0, 4, 2)
	End Sub

	Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 3, 3)
		Dim result As DialogResult = MessageBox.Show("是否清除跨越", "清除", MessageBoxButtons.YesNo)
		If result = DialogResult.Yes Then
			' Removes only the span anchored at cell (0,0).
			Mode.Remove(0, 0)
		End If
	End Sub

	Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 2, 2)
		Dim path As String = Application.StartupPath + "\myser.xml"
		' FileMode.Create replaces any existing myser.xml.
		Dim s As Stream = File.Open(path, FileMode.Create)
		Dim xmlw As XmlTextWriter = New XmlTextWriter(s, System.Text.Encoding.UTF8)
		xmlw.Formatting = Formatting.Indented
		xmlw.Indentation = 2
		xmlw.WriteStartDocument() ' 文档开始
		xmlw.WriteStartElement("Span") ' <Span>
		' The model writes its spans inside the Span element, which is the element name MenuItem10
		' searches for.
		Mode.Serialize(xmlw)
		xmlw.WriteEndElement() ' </Span>
		xmlw.WriteEndDocument() ' 文档结尾
		' Closing flushes the writer and releases the file so it can be read again.
		xmlw.Close()
	End Sub

	Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 2, 2)
		Mode.Add(4, 0, 2, 2)
		' Swaps the 2×2 area at (4,0) with the one at (0,4), so the span at row 4 moves to columns
		' 4–5.
		Mode.Swap(4, 0, 0, 4, 2, 2)
	End Sub

	Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 2, 2)
		Mode.Add(4, 0, 2, 2)
		' Swaps columns 0–1 with columns 4–5, moving both spans to start at column 4.
		Mode.SwapColumns(0, 4, 2)
	End Sub

	Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
           Dim Mode As New DefaultSheetSpanModel
           Me.FpSpread1.ActiveSheet.Models.Span = Mode
           Mode.Add(0, 0, 2, 2)
		Mode.Add(4, 0, 2, 2)
		' Swaps rows 4–5 with rows 6–7, so the second span moves to start at row 6.
		Mode.SwapRows(4, 6, 2)
	End Sub

	Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
		' Puts the spread back to its default state, which removes the spans left by earlier
		' clicks.
		Me.FpSpread1.Reset()
		Me.ListBox1.Items.Clear()
	End Sub
End Class
