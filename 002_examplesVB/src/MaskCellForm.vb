' Menu handlers that show a phone-style mask cell type and round-trip its settings through an XML
' file. One handler serializes the cell type inside a PicMask element of a file. Another loads
' that file, finds the PicMask node and deserializes it into a new mask cell type, then lists the
' Boolean result. The load handler reads the file that the save handler creates, so saving must
' come first. The reset handler clears both the sheet and the result list.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.IO
Imports System.Text
Imports System.Xml

Public Class MaskCellForm
    Inherits System.Windows.Forms.Form

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim st As MaskCellType = New MaskCellType
        st.Mask = "(999) 999-9999"
        st.MaskChar = "#"c
        Me.fpSpread1.ActiveSheet.Cells(0, 0).CellType = st

        Dim xmldoc As XmlDocument = New XmlDocument
        ' With no resolver, the document does not fetch external resources while it loads.
        xmldoc.XmlResolver = Nothing
        xmldoc.Load("..\bin\mypic.xml")

        ' The XML declaration written by WriteStartDocument comes first, so the loop walks the
        ' siblings to reach PicMask. If no sibling has that name, parent becomes Nothing and the
        ' Name check fails.
        Dim parent As XmlNode = xmldoc.FirstChild
        Do Until parent.Name.Equals("PicMask")
            parent = parent.NextSibling
        Loop

        Dim reader As XmlNodeReader = New XmlNodeReader(parent)
        ' The first Read moves the reader onto the PicMask element itself, so Deserialize starts
        ' at that node.
        reader.Read()

        Dim desired As Boolean = st.Deserialize(reader)
        Me.ListBox1.Items.Add(desired)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim st As MaskCellType = New MaskCellType
        st.Mask = "(999) 999-9999"
        st.MaskChar = "#"c
        Me.fpSpread1.ActiveSheet.Cells(0, 0).CellType = st
        Dim fileName As String = "..\bin\mypic.xml"
        ' FileMode.Create overwrites any existing file, and the relative path is resolved against
        ' the process's current directory.
        Dim stream As Stream = File.Open(fileName, FileMode.Create)
        Dim xmlWriter As XmlTextWriter = New XmlTextWriter(stream, System.Text.Encoding.UTF8)
        xmlWriter.Formatting = Formatting.Indented
        xmlWriter.Indentation = 2
        xmlWriter.WriteStartDocument()
        ' This wrapper element name is the one the load handler searches for.
        xmlWriter.WriteStartElement("PicMask")
        st.Serialize(xmlWriter)
        xmlWriter.WriteEndElement()
        xmlWriter.WriteEndDocument()
        ' Close flushes the writer and closes the underlying file stream.
        xmlWriter.Close()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim ct As MaskCellType = New MaskCellType
        ct.Mask = "(999) 999-9999"
        ct.MaskChar = "#"c
        Me.fpSpread1.ActiveSheet.Cells(0, 0).CellType = ct
        ' This starts editing in the active cell, so the mask shows at once when that cell is the
        ' top-left one.
        Me.fpSpread1.EditMode = True
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim ct As MaskCellType = New MaskCellType
        ct.Mask = "(999) 999-9999"
        ct.MaskChar = "#"c
        Me.fpSpread1.ActiveSheet.Cells(0, 0).CellType = ct
        Me.fpSpread1.EditMode = True
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' Reset drops the mask cell type from the sheet, and clearing the list removes earlier
        ' deserialize results.
        Me.fpSpread1.Reset()
        Me.ListBox1.Items.Clear()
    End Sub
End Class
