' Demonstrates a spreadsheet control's sheet axis model through menu handlers, each acting on the
' active sheet's row or column axis model. Setter handlers change the live model, so the grid
' shows the effect at once. Query handlers append their result as text to ListBox1, which serves
' as the output log. The serialize handler writes the row axis to myser.xml in the startup folder,
' and the deserialize handler reads that same file back into the row axis, so serializing must run
' first. The reset handler restores the control and empties the log.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.IO
Imports System.Xml
Imports System.Text
Public Class DSAMForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        ' The model constructed above is discarded here, and sModel now refers to the sheet's live
        ' row axis model, so SetSize changes the grid directly. The assignment needs the live
        ' model to be a DefaultSheetAxisModel, or the conversion throws at run time.
        sModel = FpSpread1.ActiveSheet.Models.RowAxis
        sModel.SetSize(1, 100)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel(8, 0)
        ' Replaces the row axis model outright, so sizes, tags and other row settings held by the
        ' previous model no longer apply. The constructor arguments are passed as given.
        FpSpread1.ActiveSheet.Models.RowAxis = sModel

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim sModeltest As DefaultSheetAxisModel = New DefaultSheetAxisModel(5, 0)
        ' The second model is built with sModeltest as its third argument, and only the second
        ' model is installed on the sheet. sModeltest is never attached directly.
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel(5, 0, sModeltest)
        FpSpread1.ActiveSheet.Models.RowAxis = sModel
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.RowAxis
        sModel.Clear(0, 2)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.RowAxis
        ' Copy acts on the live row axis, so copied settings appear in the grid immediately. The
        ' meaning of each argument is defined by the library.
        sModel.Copy(0, 2, 2)
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.RowAxis
        Dim xmlDoc As XmlDocument = New XmlDocument
        ' Clearing the resolver stops the document from fetching external DTDs or entities while
        ' it loads.
        xmlDoc.XmlResolver = Nothing
        ' The Serialize command writes this file; until it has run there is nothing to load.
        If Not File.Exists(Application.StartupPath & "\myser.xml") Then Exit Sub
        xmlDoc.Load(Application.StartupPath & "\myser.xml")

        ' FirstChild is the XML declaration written by WriteStartDocument, so the loop walks
        ' siblings until it reaches the AxisModel element. If no top-level AxisModel element
        ' exists, NextSibling becomes Nothing and the loop throws.
        Dim xmlRoot As XmlNode = xmlDoc.FirstChild
        Do While Not xmlRoot.Name.Equals("AxisModel")
            xmlRoot = xmlRoot.NextSibling
        Loop
        Dim reader As New XmlNodeReader(xmlRoot)
        ' Read positions the reader on the AxisModel element itself, matching how the serialize
        ' handler wrapped the model's output in that element.
        reader.Read()
        Dim test As Boolean = sModel.Deserialize(reader)
        ' The Boolean returned by Deserialize is logged as True or False.
        ListBox1.Items.Add(test)

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        ' Reads the page break at index 10 of the column axis, which is the same index MenuItem20
        ' sets. Running that handler first should therefore log True.
        ListBox1.Items.Add(sModel.GetPageBreak(10).ToString())

    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        Dim bResizable As Boolean = sModel.GetResizable(2)
        ListBox1.Items.Add(bResizable.ToString())
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        Dim Size As Integer = sModel.GetSize(2)
        ListBox1.Items.Add(Size.ToString())
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        Dim sort As SortIndicator = sModel.GetSortIndicator(2)
        ListBox1.Items.Add(sort.ToString())
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        ' The tag is read back straight after being set, so the log shows TestTag.
        sModel.SetTag(2, "TestTag")
        Dim tag As Object = sModel.GetTag(2)
        ListBox1.Items.Add(tag.ToString())
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        Dim bResizable As Boolean = sModel.GetVisible(2)
        ListBox1.Items.Add(bResizable.ToString())
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        Dim bResizable As Boolean = sModel.IsEmpty()
        ListBox1.Items.Add(bResizable.ToString())
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        sModel.SetSize(0, 120)
        ' Setting the size just before the check makes IsPropertySet report on a property known to
        ' be set explicitly at index 0. MenuItem18 resets that same property.
        Dim bResizable As Boolean = sModel.IsPropertySet(0, SheetAxisProperty.Size)
        ListBox1.Items.Add(bResizable.ToString())
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        sModel.SetSize(0, 120)
        ' Index 0 first gets size 120, so the Move carries a distinctive width and its effect is
        ' visible in the grid.
        sModel.Move(0, 2, 1)
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        sModel.SetSize(0, 120)
        ' The size is set first so that ResetProperty has an explicit value to remove. Index 0
        ' then falls back to the model's default size.
        sModel.ResetProperty(0, SheetAxisProperty.Size)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()

        sModel = FpSpread1.ActiveSheet.Models.RowAxis

        Dim strFileName As String
        Dim ofFile As Stream
        Dim writer As XmlTextWriter

        strFileName = Application.StartupPath & "\myser.xml"
        ' FileMode.Create truncates any previous myser.xml, so each run replaces the file that
        ' MenuItem8 reads.
        ofFile = File.Open(strFileName, FileMode.Create)
        writer = New XmlTextWriter(ofFile, System.Text.Encoding.UTF8)

        writer.Formatting = Formatting.Indented
        writer.Indentation = 2
        writer.WriteStartDocument()
        ' MenuItem8 searches for this AxisModel wrapper element, and Serialize writes the model's
        ' content inside it.
        writer.WriteStartElement("AxisModel")

        sModel.Serialize(writer)

        writer.WriteEndElement()
        writer.WriteEndDocument()

        ' Closing the writer flushes the buffered XML and also closes ofFile.
        writer.Close()

    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        ' Sets the page break at the column index that MenuItem9 queries.
        sModel.SetPageBreak(10, True)
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        sModel.SetResizable(1, False)
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        sModel.SetSize(0, 120)
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        sModel.SetSortIndicator(1, SortIndicator.Descending)
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        sModel.SetVisible(1, False)
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel()
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        sModel.SetSize(0, 120)
        ' As with Move, index 0 first gets size 120 so that the swap visibly exchanges settings
        ' between the two positions.
        sModel.Swap(0, 1, 1)
    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel(8, 1)
        ' The model constructed here is discarded like the others, and Count and Orientation are
        ' read from the live column axis.
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        Dim count As Integer = sModel.Count
        ListBox1.Items.Add(count.ToString())

    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel(8, 1)
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        Dim test As SheetAxisOrientation = sModel.Orientation
        ListBox1.Items.Add(test.ToString())
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        Dim sModelTest As DefaultSheetAxisModel = New DefaultSheetAxisModel(5, 0)
        Dim sModel As DefaultSheetAxisModel = New DefaultSheetAxisModel(5, 0, sModelTest)
        ' Both models built above are dropped, and Parent is read from the live column axis.
        ' Convert.ToString turns a missing parent into text instead of throwing.
        sModel = FpSpread1.ActiveSheet.Models.ColumnAxis
        ListBox1.Items.Add(Convert.ToString(sModel.Parent))
    End Sub

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        ' Reset returns the spread control to its defaults, undoing property edits and any
        ' replaced axis models. The log is emptied to match.
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub
End Class
