' Demonstrates the Spread NamedStyle API through menu handlers. Each handler builds a style, often
' registers it in FpSpread1.NamedStyles, applies it as the default style of the column header, row
' header or active sheet, and may log a result to ListBox1. MenuItem27 serializes a style into
' ..\bin\mystyle.xml under a Style element, and MenuItem11 reads that element back, so the file
' has to exist before MenuItem11 runs. Many handlers simply forward to MenuItem17_Click. The
' styleevent field is shared state: MenuItem37 changes it and styleevent_Changed logs its Changed
' event.
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing.Printing
Imports System.Xml
Imports System.IO
Imports System.Text

Public Class NamedStyleForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Declared WithEvents so styleevent_Changed can handle its Changed event. It is created once
    ''' per form, so every MenuItem37 click changes the same instance.
    ''' </summary>
    Friend WithEvents styleevent As New FarPoint.Win.Spread.NamedStyle()

    ''' <summary>
    ''' Sets the parent through the Parent property rather than the constructor. The column header
    ''' gets the registered instance and the row header gets a clone.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim namedStyle1 As New FarPoint.Win.Spread.NamedStyle("StyleHeaders")
        namedStyle1.Font = New Font("Comic Sans Serif", 12)
        namedStyle1.Parent = "HeaderDefault"

        ' The clone is taken after Font and Parent are set, so it carries both. The row header
        ' therefore gets a separate object instead of the instance added to NamedStyles.
        Dim namedStyle2 As Object = namedStyle1.Clone()

        FpSpread1.NamedStyles.Add(namedStyle1)

        FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = CType(namedStyle1, FarPoint.Win.Spread.StyleInfo)
        FpSpread1.ActiveSheet.RowHeader.DefaultStyle = CType(namedStyle2, FarPoint.Win.Spread.StyleInfo)
    End Sub

    ''' <summary>
    ''' Passes the parent name "HeaderDefault" through the two-argument constructor, and both
    ''' headers share one registered instance.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim namedStyle1 As New FarPoint.Win.Spread.NamedStyle("StyleHeaders", "HeaderDefault")
        namedStyle1.Font = New Font("Comic Sans Serif", 12)
        FpSpread1.NamedStyles.Add(namedStyle1)

        FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = CType(namedStyle1, FarPoint.Win.Spread.StyleInfo)
        FpSpread1.ActiveSheet.RowHeader.DefaultStyle = CType(namedStyle1, FarPoint.Win.Spread.StyleInfo)
    End Sub

    ''' <summary>
    ''' The three-argument constructor takes a base StyleInfo that holds the yellow BackColor. The
    ''' font is assigned after construction.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim style As New FarPoint.Win.Spread.StyleInfo()
        style.BackColor = Color.Yellow
        Dim namedStyle1 As New FarPoint.Win.Spread.NamedStyle("StyleHeaders", "HeaderDefault", style)
        namedStyle1.Font = New Font("Comic Sans Serif", 12)
        FpSpread1.NamedStyles.Add(namedStyle1)
        FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = CType(namedStyle1, FarPoint.Win.Spread.StyleInfo)
        FpSpread1.ActiveSheet.RowHeader.DefaultStyle = CType(namedStyle1, FarPoint.Win.Spread.StyleInfo)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Same steps as MenuItem6_Click: the column header gets the registered style and the row
    ''' header gets a clone.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click

        Dim namedStyle1 As New FarPoint.Win.Spread.NamedStyle("StyleHeaders")
        namedStyle1.Font = New Font("Comic Sans Serif", 12)
        namedStyle1.Parent = "HeaderDefault"

        Dim namedStyle2 As Object = namedStyle1.Clone()

        FpSpread1.NamedStyles.Add(namedStyle1)

        FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = CType(namedStyle1, FarPoint.Win.Spread.StyleInfo)
        FpSpread1.ActiveSheet.RowHeader.DefaultStyle = CType(namedStyle2, FarPoint.Win.Spread.StyleInfo)
    End Sub

    ''' <summary>
    ''' Builds the appearance on a plain StyleInfo first, then copies it into a NamedStyle that
    ''' already has its name and parent.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim namedStyle1 As FarPoint.Win.Spread.NamedStyle
        Dim style As New FarPoint.Win.Spread.StyleInfo()
        style.BackColor = Color.Yellow
        style.Font = New Font("Comic Sans Serif", 12)

        namedStyle1 = New FarPoint.Win.Spread.NamedStyle("StyleHeaders", "HeaderDefault")
        namedStyle1.CopyFrom(style)
        FpSpread1.NamedStyles.Add(namedStyle1)

        FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = CType(namedStyle1, FarPoint.Win.Spread.StyleInfo)
        FpSpread1.ActiveSheet.RowHeader.DefaultStyle = CType(namedStyle1, FarPoint.Win.Spread.StyleInfo)
    End Sub

    ''' <summary>
    ''' Applies a light blue default to the sheet, then deserializes the saved Style element into
    ''' that same namedstyle object and logs whether Deserialize returned True.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim namedstyle As New FarPoint.Win.Spread.NamedStyle
        Dim style As New FarPoint.Win.Spread.StyleInfo()
        style.BackColor = Color.LightBlue
        namedstyle.CopyFrom(style)
        FpSpread1.ActiveSheet.DefaultStyle = CType(namedstyle, FarPoint.Win.Spread.StyleInfo)
        Dim doc As New XmlDocument
        ' With no resolver, the document does not fetch external resources such as DTDs while
        ' loading.
        doc.XmlResolver = Nothing
        ' The relative path resolves against the process working directory, which is also where
        ' MenuItem27 writes.
        doc.Load("..\bin\mystyle.xml")

        Dim node As XmlNode = doc.FirstChild
        ' Walks only the top-level siblings. With the file MenuItem27 writes, FirstChild is the
        ' XML declaration and its next sibling is the Style element. If no top-level node is named
        ' Style, NextSibling returns Nothing and reading Name throws.
        Do Until node.Name.Equals("Style")
            node = node.NextSibling
        Loop
        Dim reader As New XmlNodeReader(node)
        ' A new XmlNodeReader starts before its node, so this Read positions it on the Style
        ' element before Deserialize consumes it.
        reader.Read()
        Dim bool As Boolean = namedstyle.Deserialize(reader)
        ListBox1.Items.Add(bool)
    End Sub

    ''' <summary>
    ''' Copies a yellow, 12-point StyleInfo into a registered NamedStyle, then logs whether the two
    ''' compare equal.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click

        Dim style1 As New FarPoint.Win.Spread.StyleInfo()
        style1.BackColor = Color.Yellow
        style1.Font = New Font("Comic Sans Serif", 12)
        Dim namedStyle1 As New FarPoint.Win.Spread.NamedStyle("StyleHeaders", "HeaderDefault")
        namedStyle1.CopyFrom(style1)
        FpSpread1.NamedStyles.Add(namedStyle1)

        FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = CType(namedStyle1, FarPoint.Win.Spread.StyleInfo)
        FpSpread1.ActiveSheet.RowHeader.DefaultStyle = CType(namedStyle1, FarPoint.Win.Spread.StyleInfo)
        ' The cast to Object selects the Equals(Object) overload.
        Dim bool As Boolean = namedStyle1.Equals(CType(style1, Object))
        ListBox1.Items.Add(bool.ToString)
    End Sub

    ''' <summary>
    ''' Logs the hash code of a NamedStyle whose only copied setting is a light blue BackColor.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim namedstyle As New FarPoint.Win.Spread.NamedStyle
        Dim style As New FarPoint.Win.Spread.StyleInfo()
        style.BackColor = Color.LightBlue
        namedstyle.CopyFrom(style)
        Dim i As Integer = namedstyle.GetHashCode()
        FpSpread1.ActiveSheet.DefaultStyle = CType(namedstyle, FarPoint.Win.Spread.StyleInfo)
        ListBox1.Items.Add(i.ToString)
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim namedstyle As New FarPoint.Win.Spread.NamedStyle
        Dim style As New FarPoint.Win.Spread.StyleInfo()
        style.BackColor = Color.LightBlue
        namedstyle.CopyFrom(style)
        ' Compares the NamedStyle with its source StyleInfo typed as Object and logs the Boolean
        ' result as text.
        Dim bool As Boolean = namedstyle = CType(style, Object)
        FpSpread1.ActiveSheet.DefaultStyle = CType(namedstyle, FarPoint.Win.Spread.StyleInfo)
        ListBox1.Items.Add(bool.ToString)
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim namedstyle As New FarPoint.Win.Spread.NamedStyle
        Dim style As New FarPoint.Win.Spread.StyleInfo()
        style.BackColor = Color.LightBlue
        namedstyle.CopyFrom(style)
        ' The inequality counterpart of MenuItem14_Click; for the same operands it logs the
        ' opposite of that handler.
        Dim bool As Boolean = namedstyle <> CType(style, Object)
        FpSpread1.ActiveSheet.DefaultStyle = CType(namedstyle, FarPoint.Win.Spread.StyleInfo)
        ListBox1.Items.Add(bool.ToString)
    End Sub

    ''' <summary>
    ''' Registers and applies a header style, then asks with a Yes/No prompt whether to restore it.
    ''' Yes calls Reset on the same instance the headers reference.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim style As New FarPoint.Win.Spread.StyleInfo()
        style.BackColor = Color.Yellow
        style.Font = New Font("Comic Sans Serif", 12)
        Dim namedStyle1 As New FarPoint.Win.Spread.NamedStyle("StyleHeaders", "HeaderDefault")
        namedStyle1.CopyFrom(style)
        FpSpread1.NamedStyles.Add(namedStyle1)

        FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle = CType(namedStyle1, FarPoint.Win.Spread.StyleInfo)
        FpSpread1.ActiveSheet.RowHeader.DefaultStyle = CType(namedStyle1, FarPoint.Win.Spread.StyleInfo)
        Dim dr As DialogResult
        dr = MessageBox.Show("是否恢复NemedStyle?", "恢复", MessageBoxButtons.YesNo)

        If dr = DialogResult.Yes Then
            namedStyle1.Reset()
        End If
    End Sub

    ''' <summary>
    ''' Sets every settable property, registers the style as StyleData and assigns it to cell (0,0)
    ''' by name. Yes on the prompt then resets each property one by one. Many other menu handlers
    ''' call this method.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click

        Dim namedstyle As New FarPoint.Win.Spread.NamedStyle("StyleData", "DataAreaDefault")
        namedstyle.BackColor = Color.LightBlue
        namedstyle.Border = New FarPoint.Win.LineBorder(System.Drawing.Color.DarkBlue, 2)
        namedstyle.CellType = New FarPoint.Win.Spread.CellType.TextCellType()
        namedstyle.Editor = New FarPoint.Win.Spread.CellType.TextCellType()
        namedstyle.Font = New System.Drawing.Font("Comic Sans Serif", 12)
        namedstyle.ForeColor = Color.Red
        namedstyle.Formatter = New FarPoint.Win.Spread.CellType.TextCellType()
        namedstyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        namedstyle.Locked = True
        ' These repeat the values already given to the constructor.
        namedstyle.Name = "StyleData"
        namedstyle.Parent = "DataAreaDefault"
        namedstyle.Renderer = New FarPoint.Win.Spread.CellType.TextCellType()
        namedstyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom

        FpSpread1.NamedStyles.Add(namedstyle)
        ' The cell refers to the style only by name, so this string must match the Name of the
        ' style added above.
        FpSpread1.ActiveSheet.Cells(0, 0).StyleName = "StyleData"
        FpSpread1.ActiveSheet.SetText(0, 0, "NamedStyle")
        ' The 120 width and 80 height enlarge the cell so the right and bottom alignment and the
        ' 2-pixel border are visible.
        FpSpread1.ActiveSheet.Columns(0).Width = 120
        FpSpread1.ActiveSheet.Rows(0).Height = 80

        Dim dr As DialogResult
        dr = MessageBox.Show("是否恢复NemedStyle?", "恢复", MessageBoxButtons.YesNo)

        If dr = DialogResult.Yes Then
            namedstyle.ResetBackColor()
            namedstyle.ResetBorder()
            namedstyle.ResetCellType()
            namedstyle.ResetEditor()
            namedstyle.ResetFont()
            namedstyle.ResetForeColor()
            namedstyle.ResetFormatter()
            namedstyle.ResetHorizontalAlignment()
            namedstyle.ResetLocked()
            ' The cast makes the call go to the ResetParent defined on StyleInfo.
            CType(namedstyle, FarPoint.Win.Spread.StyleInfo).ResetParent()
            ' Vertical alignment is reset twice, first through the generic ResetProperty with a
            ' SheetStyleProperty value and then through ResetVerticalAlignment below.
            namedstyle.ResetProperty(FarPoint.Win.Spread.SheetStyleProperty.VerticalAlignment)
            namedstyle.ResetRenderer()
            namedstyle.ResetVerticalAlignment()

        End If
    End Sub

    ''' <summary>
    ''' This and the other forwarding handlers pass their sender and arguments unchanged to
    ''' MenuItem17_Click and run its full demo.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        ' The font is set and then reset at once, so the style applied to the sheet carries no
        ' font of its own.
        Dim namedstyle As New FarPoint.Win.Spread.NamedStyle()
        namedstyle.Font = New System.Drawing.Font("MS Comic Sans Serif", 12)
        namedstyle.ResetFont()
        FpSpread1.ActiveSheet.DefaultStyle = CType(namedstyle, FarPoint.Win.Spread.StyleInfo)
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        MenuItem17_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Writes a light blue style to ..\bin\mystyle.xml, which MenuItem11_Click later reads.
    ''' </summary>
    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Dim style As New FarPoint.Win.Spread.NamedStyle()
        style.BackColor = Color.LightBlue
        FpSpread1.ActiveSheet.DefaultStyle = CType(style, FarPoint.Win.Spread.StyleInfo)
        Dim fileName As String = "..\bin\mystyle.xml"
        ' FileMode.Create creates the file or truncates an existing one, so each click replaces
        ' the previous output.
        Dim fileStream As Stream = File.Open(fileName, FileMode.Create)
        Dim writer As New XmlTextWriter(fileStream, Encoding.UTF8)
        writer.Formatting = Formatting.Indented
        writer.Indentation = 2
        writer.WriteStartDocument()
        ' The wrapper element name must match the "Style" name that MenuItem11_Click searches for.
        writer.WriteStartElement("Style")
        style.Serialize(writer)
        writer.WriteEndElement()
        writer.WriteEndDocument()
        ' Closing the XmlTextWriter flushes the output and also closes the underlying file stream.
        writer.Close()

    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        MenuItem17_Click(sender, e)
    End Sub

    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        MenuItem17_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Changes the shared styleevent instance, so styleevent_Changed can log when the library
    ''' raises Changed.
    ''' </summary>
    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click

        styleevent.BackColor = Color.LightBlue
        FpSpread1.ActiveSheet.DefaultStyle = CType(styleevent, FarPoint.Win.Spread.StyleInfo)
    End Sub


    ''' <summary>
    ''' Adds one "Changed" entry to ListBox1 each time styleevent raises its Changed event.
    ''' </summary>
    Public Sub styleevent_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles styleevent.Changed
        ListBox1.Items.Add("Changed")
    End Sub


    ''' <summary>
    ''' Returns the whole Spread control to its default state, which clears the styles that the
    ''' other handlers applied.
    ''' </summary>
    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        FpSpread1.Reset()
    End Sub
End Class
