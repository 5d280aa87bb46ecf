Imports System
Imports System.IO
Imports System.Text
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Xml


Partial Public Class DSStyleMForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        '该调用是 Windows Form 设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub


    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim sinfo As New StyleInfo

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set sinfo BackColor
        sinfo.BackColor = Color.LightBlue

        ' The count is set before index 1 is used, so that index falls inside the two alternating
        ' row styles.
        styleMode.AltRowCount = 2

        'set data in this Direct AltRow
        styleMode.SetDirectAltRowInfo(1, sinfo)

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The 10 by 10 model is replaced on the next assignment, so the count shown is the sheet's
        ' column count, not 10.
        Dim styleMode As New DefaultSheetStyleModel(10, 10)
        Dim columcount As Int32
        Dim sinfo As New StyleInfo

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'get the  ColumnCount
        columcount = styleMode.ColumnCount
        ListBox1.Items.Add(columcount.ToString)

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim styleMode As New DefaultSheetStyleModel

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'clear  the area of this  Style
        styleMode.Clear(0, 0, 500, 500)

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim styleMode As New DefaultSheetStyleModel

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'Copy  the area of this  Style
        styleMode.Copy(0, 0, 10, 10, 5, 5)

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim re As Boolean

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        ' Create an XML document in memory. 
        Dim doc As New XmlDocument
        ' With no resolver, external DTDs or entities named in the file are not fetched while
        ' loading.
        doc.XmlResolver = Nothing

        ' Load the XML file to be read.
        If Not File.Exists(Application.StartupPath + "\myser.xml") Then
            Exit Sub
        End If
        doc.Load(Application.StartupPath + "\myser.xml")
        Dim xmlNode0 As XmlNode = doc.FirstChild
        ' The Style element is not the first child because the declaration written by
        ' WriteStartDocument comes first, so sibling nodes are skipped until it is found. The file
        ' must hold a top-level Style element; otherwise xmlNode0 becomes Nothing and the loop
        ' throws.
        Do While Not xmlNode0.Name.Equals("Style")
            xmlNode0 = xmlNode0.NextSibling
        Loop
        ' Load the XmlNodeReader and call Read to position 
        ' the Reader on the first Node.
        Dim reader As New XmlNodeReader(xmlNode0)
        ' This moves the reader onto the Style element itself, so Deserialize starts at the
        ' element that MenuItem15_Click wrapped around the serialized model.
        reader.Read()
        re = styleMode.Deserialize(reader)
        ' The list shows True or False, as returned by Deserialize.
        ListBox1.Items.Add(re)

    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim sinfo As New StyleInfo
        Dim sinfo1 As New StyleInfo


        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set sinfo BackColor
        sinfo.BackColor = Color.LightBlue

        'set sinfo to the cell(0,0)
        styleMode.SetDirectInfo(0, 0, sinfo)

        'get  CompositeInfo 
        sinfo1 = styleMode.GetCompositeInfo(0, 0, 0, sinfo)
        ListBox1.Items.Add(sinfo1.BackColor.ToString)

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim sinfo As New StyleInfo
        Dim sinfo1 As New StyleInfo


        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set sinfo BackColor
        sinfo.BackColor = Color.LightBlue

        'set sinfo to the Direct AltRow 0
        styleMode.SetDirectAltRowInfo(0, sinfo)

        'get info in the Direct AltRow 0
        sinfo1 = styleMode.GetDirectAltRowInfo(0, sinfo)
        ' These steps match MenuItem16_Click, which lists the same call under the setter's name.
        ListBox1.Items.Add(sinfo1.BackColor.ToString)
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim name As String

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set style to the Direct AltRow 0
        styleMode.SetDirectAltRowName(0, "Style")

        'get Direct AltRow 0 Style
        name = styleMode.GetDirectAltRowName(0)
        ' These steps match MenuItem17_Click.
        ListBox1.Items.Add(name)
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim sinfo As New StyleInfo
        Dim sinfo1 As New StyleInfo

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set sinfo BackColor
        sinfo.BackColor = Color.LightBlue

        'set sinfo to the cell(0,0)
        styleMode.SetDirectInfo(0, 0, sinfo)

        'get info in the cell(0,0)
        sinfo1 = styleMode.GetDirectInfo(0, 0, sinfo)
        ' These steps match MenuItem18_Click.
        ListBox1.Items.Add(sinfo1.BackColor.ToString)
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim name As String

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set style to the cell(0,0)
        styleMode.SetDirectName(0, 0, "Style")

        'get cell(0,0) Style
        name = styleMode.GetDirectName(0, 0)
        ' These steps match MenuItem19_Click.
        ListBox1.Items.Add(name)

    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim re As Boolean
        Dim sinfo As New StyleInfo

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set sinfo BackColor
        sinfo.BackColor = Color.LightBlue

        ' set sinfo to the cell(0,0)
        styleMode.SetDirectInfo(0, 0, sinfo)

        ' A cell style is set first, so the result reflects a model that holds at least one direct
        ' style.
        re = styleMode.IsEmpty()
        ListBox1.Items.Add(re.ToString)
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim sinfo As New StyleInfo

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set sinfo BackColor
        sinfo.BackColor = Color.LightBlue

        ' set sinfo to the cell(0,0)
        styleMode.SetDirectInfo(0, 0, sinfo)

        ' Move the info from cell(0,0) to Row=3,Col=0
        styleMode.Move(0, 0, 3, 0, 1, 1)

    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim sinfo As New StyleInfo
        Dim filename As String

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set sinfo BackColor
        sinfo.BackColor = Color.LightBlue

        ' set sinfo to the cell(0,0)
        styleMode.SetDirectInfo(0, 0, sinfo)

        ' The Deserialize command reads this same path, so both depend on the application's
        ' startup folder.
        filename = Application.StartupPath + "\myser.xml"
        ' FileMode.Create overwrites any earlier myser.xml, so each save replaces the last one.
        Dim stream As Stream = File.Open(filename, FileMode.Create)
        Dim writer As XmlTextWriter = New XmlTextWriter(stream, Encoding.UTF8)

        writer.Formatting = Formatting.Indented
        writer.Indentation = 2
        writer.WriteStartDocument()
        ' This element name must match the "Style" search in MenuItem7_Click, or the saved file
        ' cannot be read back.
        writer.WriteStartElement("Style")

        'Serialize DefaultSheetStyleModel 
        styleMode.Serialize(writer)

        writer.WriteEndElement()
        writer.WriteEndDocument()
        ' Closing the writer flushes it and closes the file stream; until then the file may be
        ' incomplete and stay locked for the Deserialize command.
        writer.Close()

    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim sinfo As New StyleInfo
        Dim sinfo1 As New StyleInfo

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set sinfo BackColor
        sinfo.BackColor = Color.LightBlue

        'set sinfo to the Direct AltRow 0
        styleMode.SetDirectAltRowInfo(0, sinfo)

        'get info in the Direct AltRow 0
        sinfo1 = styleMode.GetDirectAltRowInfo(0, sinfo)
        ListBox1.Items.Add(sinfo1.BackColor.ToString)
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim name As String

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set style to the Direct AltRow 0
        styleMode.SetDirectAltRowName(0, "Style")

        'get Direct AltRow 0 Style
        name = styleMode.GetDirectAltRowName(0)
        ListBox1.Items.Add(name)
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim sinfo As New StyleInfo
        Dim sinfo1 As New StyleInfo

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set sinfo BackColor
        sinfo.BackColor = Color.LightBlue

        'set sinfo to the cell(0,0)
        styleMode.SetDirectInfo(0, 0, sinfo)

        'get info in the cell(0,0)
        sinfo1 = styleMode.GetDirectInfo(0, 0, sinfo)
        ListBox1.Items.Add(sinfo1.BackColor.ToString)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim name As String

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set style to the cell(0,0)
        styleMode.SetDirectName(0, 0, "Style")

        'get cell(0,0) Style
        name = styleMode.GetDirectName(0, 0)
        ListBox1.Items.Add(name)
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim sinfo As New StyleInfo

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set sinfo BackColor
        sinfo.BackColor = Color.LightBlue

        'set sinfo to the cell(0,0)
        styleMode.SetDirectInfo(0, 0, sinfo)

        'swap Range Cell(0,0) with Row=3,Col=0
        styleMode.Swap(0, 0, 3, 0, 1, 1)

    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Dim styleMode As New DefaultSheetStyleModel
        Dim sinfo As New StyleInfo

        styleMode = FpSpread1.ActiveSheet.Models.Style

        'set sinfo BackColor
        sinfo.BackColor = Color.LightBlue

        ' set the Direct AltRow count to 3
        styleMode.AltRowCount = 3

        ' set BackColor in the Direct AltRow with index 2
        styleMode.SetDirectAltRowInfo(2, sinfo)
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Dim styleMode As New DefaultSheetStyleModel

        'get the style model from sheet 
        styleMode = FpSpread1.ActiveSheet.Models.Style

        'get the  ColumnCount
        Dim columcount As Int32 = styleMode.ColumnCount
        ListBox1.Items.Add(columcount.ToString)
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        Dim styleMode As New DefaultSheetStyleModel
        styleMode = FpSpread1.ActiveSheet.Models.Style
        Dim namedSty As New NamedStyle

        'set namedSty BackColor
        namedSty.BackColor = Color.LightBlue

        ' add the namedSty BackColor
        styleMode.NamedStyles.Add(namedSty)

    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim styleMode As New DefaultSheetStyleModel

        styleMode = FpSpread1.ActiveSheet.Models.Style
        ' The list shows the Parent object through its ToString text.
        ListBox1.Items.Add(styleMode.Parent)

    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        Dim styleMode As New DefaultSheetStyleModel

        styleMode = FpSpread1.ActiveSheet.Models.Style

        'get the row count
        Dim rowcount As Int32 = styleMode.RowCount
        ListBox1.Items.Add(rowcount.ToString)

    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        ' Only FpSpread1 is reset; a model given to FpSpread2 by the constructor commands stays in
        ' place.
        FpSpread1.Reset()
        ListBox1.Items.Clear()

    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        Dim colorsinfo As New StyleInfo
        colorsinfo.BackColor = Color.Red
        ' This is FpSpread1's own model, so making alt row 0 red here changes FpSpread1 as well as
        ' the model built from it.
        Dim sheetStyle As ISheetStyleModel = FpSpread1.ActiveSheet.Models.Style
        sheetStyle.SetDirectAltRowInfo(0, colorsinfo)
        Dim defaultSheetStyle As New DefaultSheetStyleModel(10, 10, sheetStyle)
        FpSpread2.ActiveSheet.Models.Style = defaultSheetStyle
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        Dim colorsinfo As New StyleInfo
        Dim NamedStyleInfo As New NamedStyleCollection
        Dim namedSty As New NamedStyle()
        namedSty.CellType = New CellType.CheckBoxCellType
        NamedStyleInfo.Add(namedSty)

        colorsinfo.BackColor = Color.LightBlue

        Dim sheetStyle As ISheetStyleModel = FpSpread1.ActiveSheet.Models.Style
        Dim defaultSheetStyle As New DefaultSheetStyleModel(10, 10, sheetStyle, NamedStyleInfo)
        ' Unlike MenuItem28_Click, the alt row is set on the new model, so FpSpread1's model is
        ' left unchanged.
        defaultSheetStyle.SetDirectAltRowInfo(0, colorsinfo)
        FpSpread2.ActiveSheet.Models.Style = defaultSheetStyle
    End Sub

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        Dim NamedStyleInfo As New NamedStyleCollection
        Dim namedSty As New NamedStyle()
        namedSty.CellType = New CellType.CheckBoxCellType
        NamedStyleInfo.Add(namedSty)
        Dim defaultSheetStyle As New DefaultSheetStyleModel(10, 10, NamedStyleInfo)
        ' This replaces FpSpread1's model, so later commands that read ActiveSheet.Models.Style
        ' work on this 10 by 10 model until it is restored.
        FpSpread1.ActiveSheet.Models.Style = defaultSheetStyle
    End Sub


End Class
