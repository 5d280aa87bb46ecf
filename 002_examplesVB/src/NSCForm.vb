' Each menu handler demonstrates one member of the FarPoint NamedStyleCollection. Most handlers
' build a fresh local collection of NamedStyle objects with a background color and install it on
' FpSpread1. They then apply its items as the column header and sheet default styles and show the
' member's result in Label1 or ListBox1. Handlers share no locals, so clicks can come in any
' order, with two exceptions: MenuItem21 writes the XML file that MenuItem14 reads, so it must run
' first. MenuItem30 also replaces the myCollection field, whose Changed event feeds ListBox1.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Collections
Imports System.IO
Imports System.Xml

''' <summary>
''' The only state that outlives a click is the spread's installed styles, the XML file on disk and
''' the myCollection field.
''' </summary>
Public Class NSCForm

''' <summary>
''' Builds one style from a name and a parent name and assigns the collection as the spread's whole
''' NamedStyles in place of the current one.
''' </summary>
Private Sub MenuItem6_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem6.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()

	Dim ns As NamedStyle = New NamedStyle("StyleHeaders", "HeaderDefault")

	ns.BackColor = Color.LightBlue
	nColl.Add(ns)

	FpSpread1.NamedStyles = nColl
	' Index 0 is the only item, so the header default is the same NamedStyle object that was just
	' added.
	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)

End Sub

''' <summary>
''' Sets name and parent through properties, then Add(name, parent) creates a style inside the
''' collection from those two strings. The returned style receives ns's color, so ns itself is never
''' stored.
''' </summary>
Private Sub MenuItem7_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem7.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns As NamedStyle = New NamedStyle()

	ns.BackColor = Color.LightBlue
	ns.Name = "StyleHeaders"
	ns.Parent = "HeaderDefault"

	nColl.Add(ns.Name, ns.Parent).BackColor = ns.BackColor
	' Adds to the spread's existing NamedStyles rather than replacing it, so styles installed by
	' earlier clicks stay in place.
	FpSpread1.NamedStyles.Add(nColl(0))
	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)


End Sub

''' <summary>
''' The code relies on AddRange keeping array order, so nColl(0) is the light blue header style and
''' nColl(1) is the gray data style.
''' </summary>
Private Sub MenuItem8_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem8.Click

	Dim nColl As New NamedStyleCollection()
	Dim ns1 As New NamedStyle("StyleHeaders", "HeaderDefault")
	Dim ns2 As New NamedStyle("StyleData", "DataAreaDefault")

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Gray

	nColl.AddRange(New Object() {ns1, ns2})

	' Each style is added separately to the spread's current collection instead of assigning nColl
	' wholesale.
	FpSpread1.NamedStyles.Add(nColl(0))
	FpSpread1.NamedStyles.Add(nColl(1))

	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)
	FpSpread1.ActiveSheet.DefaultStyle = nColl(1)

End Sub

''' <summary>
''' The label shows a Count of 2 after AddRange. If the user answers Yes, Clear empties nColl and
''' the label shows 0; on No it stays at 2.
''' </summary>
Private Sub MenuItem9_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem9.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As NamedStyle = New NamedStyle("StyleHeaders", "HeaderDefault")
	Dim ns2 As NamedStyle = New NamedStyle("StyleData", "DataAreaDefault")

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Gray

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl
	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)
	FpSpread1.ActiveSheet.DefaultStyle = nColl(1)

	' nColl is the same object just assigned to FpSpread1.NamedStyles, so a later Clear acts on
	' that object.
	Label1.Text = "集合中有 " + nColl.Count.ToString() + " 个 Namedstyles。"

	Dim result As DialogResult = MessageBox.Show("是否从集合中清除样式?", _
			"清除", MessageBoxButtons.YesNo)

	If result = DialogResult.Yes Then
		nColl.Clear()
		Label1.Text = "集合中有 " + nColl.Count.ToString() + " 个 Namedstyles。"
	End If
End Sub

''' <summary>
''' Border and BackColor are both set before Compose, so ns carries them when passed as both
''' arguments; the style is added only after composing.
''' </summary>
Private Sub MenuItem10_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem10.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns As NamedStyle = New NamedStyle("StyleHeaders", "HeaderDefault")

	ns.Border = New LineBorder(Color.DarkBlue, 2)
	ns.BackColor = Color.LightBlue

	nColl.Compose(ns, ns)
	nColl.Add(ns)

	FpSpread1.NamedStyles = nColl
	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)

End Sub


''' <summary>
''' Contains is given the same instance that AddRange stored, so it is tested against an actual
''' member.
''' </summary>
Private Sub MenuItem11_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem11.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As NamedStyle = New NamedStyle("StyleHeaders", "HeaderDefault")
	Dim ns2 As NamedStyle = New NamedStyle("StyleData", "DataAreaDefault")

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Gray

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl
	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)
	FpSpread1.ActiveSheet.DefaultStyle = nColl(1)

	Dim hasStyle As Boolean = nColl.Contains(ns2)

	Label1.Text = "集合包含 ns2 = " + hasStyle.ToString()

End Sub

''' <summary>
''' In Visual Basic, Dim a(n) gives an upper bound, not a length. With Count = 2 the array has slots
''' 0 to 2; CopyTo fills 0 and 1 and leaves a(2) as Nothing.
''' </summary>
Private Sub MenuItem12_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem12.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As NamedStyle = New NamedStyle("StyleHeaders", "HeaderDefault")
	Dim ns2 As NamedStyle = New NamedStyle("StyleData", "DataAreaDefault")

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Gray

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl
	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)
	FpSpread1.ActiveSheet.DefaultStyle = nColl(1)

	Dim a(nColl.Count) As Object

	nColl.CopyTo(a, 0)

	' Slot 0 holds ns1, so the label shows whatever ns1.ToString returns.
	Label1.Text = "集合中第一个样式名称为 " + a.GetValue(0).ToString()
End Sub

''' <summary>
''' Same as MenuItem12 but with a NamedStyle array; ns(2) again stays Nothing because the bound is
''' Count, not Count - 1.
''' </summary>
Private Sub MenuItem13_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem13.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As NamedStyle = New NamedStyle("StyleHeaders", "HeaderDefault")
	Dim ns2 As NamedStyle = New NamedStyle("StyleData", "DataAreaDefault")

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Gray

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl
	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)
	FpSpread1.ActiveSheet.DefaultStyle = nColl(1)
	Dim ns(nColl.Count) As NamedStyle

	nColl.CopyTo(ns, 0)
	Label1.Text = "集合中第一个样式名称为 " + ns.GetValue(0).ToString()
End Sub

''' <summary>
''' Reads back the file written by MenuItem21, whose relative path depends on the working directory.
''' That file must exist before this runs.
''' </summary>
Private Sub MenuItem14_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem14.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns As NamedStyle = New NamedStyle()
	ns.BackColor = Color.LightBlue
	nColl.Add(ns)

	FpSpread1.NamedStyles = nColl
	FpSpread1.ActiveSheet.DefaultStyle = nColl(0)

	Dim myDoc As XmlDocument = New XmlDocument()
	' Clearing the resolver stops Load from fetching external resources such as a DTD.
	myDoc.XmlResolver = Nothing
	myDoc.Load("..\bin\mycoll.xml")

	' WriteStartDocument put an XML declaration node first, so the loop walks top-level siblings
	' until the Collection element. The file must contain that element for the loop to stop on a
	' node.
	Dim node As XmlNode = myDoc.FirstChild
	While Not node.Name.Equals("Collection")
		node = node.NextSibling
	End While

	Dim reader As XmlNodeReader = New XmlNodeReader(node)
	' One Read moves the reader onto the Collection element itself before Deserialize consumes it.
	reader.Read()
	' Deserialize returns a Boolean, which is listed as-is. nColl already holds one style when it
	' is passed.
	Dim t As Boolean = nColl.Deserialize(reader)
	ListBox1.Items.Add(t)

End Sub

Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

End Sub

''' <summary>
''' ns starts as an empty style but is overwritten by Find. Find looks up "StyleData" by name, and
''' that name was added just above, so it has a style to return.
''' </summary>
Private Sub MenuItem15_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem15.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As NamedStyle = New NamedStyle("StyleHeaders", "HeaderDefault")
	Dim ns2 As NamedStyle = New NamedStyle("StyleData", "DataAreaDefault")

	Dim ns as New NamedStyle()
	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Gray

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl
	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)
	FpSpread1.ActiveSheet.DefaultStyle = nColl(1)

	ns = nColl.Find("StyleData")

	Label1.Text = "集合中有样式名称为 " + ns.Name


End Sub

''' <summary>
''' The loop reuses ns2 as its variable and overwrites Label1 on each pass. After two passes the
''' label shows the last item's name, StyleData, and ns2 ends pointing at that item.
''' </summary>
Private Sub MenuItem16_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem16.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As NamedStyle = New NamedStyle("StyleHeaders", "HeaderDefault")
	Dim ns2 As NamedStyle = New NamedStyle("StyleData", "DataAreaDefault")

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Gray

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl
	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)
	FpSpread1.ActiveSheet.DefaultStyle = nColl(1)

	Dim st As IEnumerator

	st = nColl.GetEnumerator()
	st.MoveNext()

	For Each ns2 In nColl
		Label1.Text = "集合中第二个样式名称为 " + ns2.Name
		st = nColl.GetEnumerator()
		st.MoveNext()

	Next

End Sub

''' <summary>
''' ns2 went in second through AddRange, so IndexOf returns 1.
''' </summary>
Private Sub MenuItem17_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem17.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As NamedStyle = New NamedStyle("StyleHeaders", "HeaderDefault")
	Dim ns2 As NamedStyle = New NamedStyle("StyleData", "DataAreaDefault")
	Dim index As Integer
	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Gray

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl
	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)
	FpSpread1.ActiveSheet.DefaultStyle = nColl(1)

	index = nColl.IndexOf(ns2)

	Label1.Text = "集合中 StyleData 的索引为" + index.ToString()
End Sub

''' <summary>
''' ns3 is built from a name only and given a button cell type.
''' </summary>
Private Sub MenuItem18_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem18.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As NamedStyle = New NamedStyle("StyleHeaders", "HeaderDefault")
	Dim ns2 As NamedStyle = New NamedStyle("StyleData", "DataAreaDefault")
	Dim ns3 As NamedStyle = New NamedStyle("btncellstyle")

	Dim index As Integer

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Gray
	ns3.CellType = New ButtonCellType

	nColl.AddRange(New Object() {ns1, ns2})
	' Insert(1, ns3) shifts ns2 from index 1 to 2, giving the order ns1, ns3, ns2. That is why the
	' sheet default below uses nColl(2) and IndexOf(ns3) returns 1.
	nColl.Insert(1, ns3)
	FpSpread1.NamedStyles = nColl
	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)

	FpSpread1.ActiveSheet.DefaultStyle = nColl(2)
	' The cell refers to the style by its name string, so this text must match the name passed to
	' ns3's constructor.
	FpSpread1.ActiveSheet.Cells(0, 0).StyleName = "btncellstyle"

	index = nColl.IndexOf(ns3)

	Label1.Text = "集合中 btncellstyle  的索引为 " + index.ToString()

End Sub

''' <summary>
''' Remove takes the style object, while MenuItem20 uses a position. Since ns1 sits at index 0, both
''' drop the count from 2 to 1.
''' </summary>
Private Sub MenuItem19_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem19.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As NamedStyle = New NamedStyle("StyleHeaders", "HeaderDefault")
	Dim ns2 As NamedStyle = New NamedStyle("StyleData", "DataAreaDefault")

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Gray

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl
	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)
	FpSpread1.ActiveSheet.DefaultStyle = nColl(1)

	Label1.Text = "集合中有 " + nColl.Count.ToString() + " 个 Namedstyles。"

	Dim result As DialogResult = MessageBox.Show("是否从集合中移除 StyleHeaders ？", _
			"Remove", MessageBoxButtons.YesNo)

	If result = DialogResult.Yes Then
		nColl.Remove(ns1)
		Label1.Text = "集合中有 " + nColl.Count.ToString() + " 个 Namedstyles。"
	End If


End Sub
''' <summary>
''' RemoveAt(0) removes whichever style is first, here StyleHeaders.
''' </summary>
Private Sub MenuItem20_Click(ByVal sender As System.Object, _
			ByVal e As System.EventArgs) Handles MenuItem20.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As NamedStyle = New NamedStyle("StyleHeaders", "HeaderDefault")
	Dim ns2 As NamedStyle = New NamedStyle("StyleData", "DataAreaDefault")

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Gray

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl
	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)
	FpSpread1.ActiveSheet.DefaultStyle = nColl(1)

	Label1.Text = "集合中有 " + nColl.Count.ToString() + " 个 Namedstyles。"

	Dim result As DialogResult = MessageBox.Show("是否从集合中移除 StyleHeaders ？", _
			"Remove", MessageBoxButtons.YesNo)

	If result = DialogResult.Yes Then
		nColl.RemoveAt(0)
		Label1.Text = "集合中有 " + nColl.Count.ToString() + " 个 Namedstyles。"
	End If
End Sub

''' <summary>
''' FileMode.Create creates the file or truncates an existing one. The collection's output is
''' wrapped in a Collection root element, which is the element MenuItem14 searches for.
''' </summary>
Private Sub MenuItem21_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem21.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns As New NamedStyle()

	ns.BackColor = Color.LightBlue
	nColl.Add(ns)
	FpSpread1.NamedStyles = nColl
	FpSpread1.ActiveSheet.DefaultStyle = nColl(0)

	Dim strFileName As String = "..\bin\mycoll.xml"
	Dim fs As Stream = File.Open(strFileName, FileMode.Create)

	' Indented output with two spaces only affects layout; the reader in MenuItem14 walks nodes,
	' not text.
	Dim writer As XmlTextWriter = New XmlTextWriter(fs, System.Text.Encoding.UTF8)
	writer.Formatting = System.Xml.Formatting.Indented
	writer.Indentation = 2
	writer.WriteStartDocument()

	writer.WriteStartElement("Collection")

	nColl.Serialize(writer)

	writer.WriteEndElement()
	writer.WriteEndDocument()

	' Closing the writer also closes the FileStream it wraps, which releases the file for
	' MenuItem14.
	writer.Close()

End Sub


''' <summary>
''' Both styles are built with the parameterless constructor. The result of CanSerializeXml is
''' listed as text.
''' </summary>
Private Sub MenuItem22_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem22.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As New NamedStyle()
	Dim ns2 As New NamedStyle()

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Yellow

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl

	Dim testr As Boolean = nColl.CanSerializeXml
	ListBox1.Items.Add(testr.ToString())

End Sub

''' <summary>
''' Repeats MenuItem20's RemoveAt(0) sequence: count 2 becomes 1 on Yes.
''' </summary>
Private Sub MenuItem23_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem23.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As NamedStyle = New NamedStyle("StyleHeaders", "HeaderDefault")
	Dim ns2 As NamedStyle = New NamedStyle("StyleData", "DataAreaDefault")

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Gray

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl
	FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = nColl(0)
	FpSpread1.ActiveSheet.DefaultStyle = nColl(1)

	Label1.Text = "集合中有 " + nColl.Count.ToString() + " 个 Namedstyles。"

	Dim result As DialogResult = MessageBox.Show("是否从集合中移除 StyleHeaders ？", _
			 "Remove", MessageBoxButtons.YesNo)

	If result = DialogResult.Yes Then
		nColl.RemoveAt(0)
		Label1.Text = "集合中有 " + nColl.Count.ToString() + " 个 Namedstyles。"
	End If

End Sub

''' <summary>
''' MenuItem24, 25 and 26 share one setup and each list a single Boolean property of the collection.
''' </summary>
Private Sub MenuItem24_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem24.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As New NamedStyle()
	Dim ns2 As New NamedStyle()

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Yellow

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl

	Dim fz As Boolean = nColl.IsFixedSize

	ListBox1.Items.Add(fz.ToString())

End Sub

Private Sub MenuItem25_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem25.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As New NamedStyle()
	Dim ns2 As New NamedStyle()

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Yellow

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl

	Dim roly As Boolean = nColl.IsReadOnly

	ListBox1.Items.Add(roly.ToString())
End Sub

Private Sub MenuItem26_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem26.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As New NamedStyle()
	Dim ns2 As New NamedStyle()

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Yellow

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl

	Dim syn As Boolean = nColl.IsSynchronized

	ListBox1.Items.Add(syn.ToString())
End Sub

''' <summary>
''' nColl(1) is ns2, so ns3's own new object is discarded and the listed name is ns2's default name.
''' </summary>
Private Sub MenuItem27_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem27.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As New NamedStyle()
	Dim ns2 As New NamedStyle()
	Dim ns3 As New NamedStyle()
	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Yellow

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl

	ns3 = nColl(1)
	ListBox1.Items.Add(ns3.Name)
End Sub

''' <summary>
''' SyncRoot is assigned to a NamedStyleCollection variable, replacing the collection nc was created
''' with. ToString of that object is what gets listed.
''' </summary>
Private Sub MenuItem28_Click(ByVal sender As System.Object, _
			 ByVal e As System.EventArgs) Handles MenuItem28.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim nc As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As New NamedStyle()
	Dim ns2 As New NamedStyle()

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Yellow

	nColl.AddRange(New Object() {ns1, ns2})

	FpSpread1.NamedStyles = nColl

	nc = nColl.SyncRoot

	ListBox1.Items.Add(nc.ToString())
End Sub


''' <summary>
''' nColl stays empty and ns1 and ns2 are never added. DefaultStyles is reached through the class
''' name, so the listed name does not depend on nColl.
''' </summary>
Private Sub MenuItem29_Click(ByVal sender As System.Object, _
				ByVal e As System.EventArgs) Handles MenuItem29.Click

	Dim nColl As NamedStyleCollection = New NamedStyleCollection()
	Dim ns1 As New NamedStyle()
	Dim ns2 As New NamedStyle()

	ns1.BackColor = Color.LightBlue
	ns2.BackColor = Color.Yellow

	FpSpread1.NamedStyles = nColl

	ListBox1.Items.Add(NamedStyleCollection.DefaultStyles(0).Name)

End Sub
''' <summary>
''' WithEvents lets the Handles clause on myCollection_Changed attach to whatever collection this
''' field holds. Reassigning it in MenuItem30 moves the handler to the new collection.
''' </summary>
Friend WithEvents myCollection As NamedStyleCollection
Private Sub MenuItem30_Click(ByVal sender As System.Object, _
				ByVal e As System.EventArgs) Handles MenuItem30.Click

	' A new collection per click means the handler listens only to the latest one.
	myCollection = New NamedStyleCollection()

	Dim myStyle = New NamedStyle()

	' If the collection raises Changed when an item is added, this Add is what puts a line in
	' ListBox1.
	myCollection.Add(myStyle)

End Sub


Private Sub myCollection_Changed(ByVal sender As Object, _
				ByVal e As NamedStyleCollectionEventArgs) Handles myCollection.Changed
	ListBox1.Items.Add("Changed Event Fired")
End Sub

Private Sub MenuItem31_Click(ByVal sender As Object, _
ByVal e As System.EventArgs) Handles MenuItem31.Click
	' Reset returns the spread control to its default settings, undoing styles installed by the
	' other handlers.
	FpSpread1.Reset()
End Sub

End Class
