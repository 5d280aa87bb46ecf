' Demonstrates the SheetSkin class from the FarPoint Spread library through menu handlers that
' each build a skin and apply it to the FpSpread1 or FpSpread2 controls. Skins are built from
' hand-picked colors and flags, copied from another skin, or taken from an existing sheet. They
' are then compared, hashed, written to or read from .skn files and an XML file, or printed
' property by property into ListBox1. MenuItem19_Click writes the myskin.xml file that
' MenuItem12_Click reads back, so the write must run before the read. MenuItem37_Click resets
' FpSpread1 and clears the list box, so handlers can be tried again from a clean start.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

'=======================================================

Public Class SheetSkinForm

    ''' <summary>
    ''' The menu item handlers below refer to controls the designer sets up, so InitializeComponent
    ''' must run before any menu event can fire.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    ''' <summary>
    ''' The edits to FpSpread1's active sheet come before the skin is built from FpSpread1, so the
    ''' skin is taken from the sheet in its edited state and that look is then applied to FpSpread2.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        FpSpread1.ActiveSheet.GrayAreaBackColor = Color.Red
        FpSpread1.ActiveSheet.DefaultStyle.Border = New LineBorder(Color.Black, 2, False, False, True, True)
        FpSpread1.ActiveSheet.ColumnHeader.DefaultStyle.BackColor = Color.Red

        Dim mySkin As SheetSkin = New SheetSkin(Me.FpSpread1)
        mySkin.Apply(Me.FpSpread2)
    End Sub

    ''' <summary>
    ''' Builds a skin from explicit arguments, copies it through the SheetSkin copy constructor, and
    ''' applies only the copy to FpSpread1.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click

        Dim mySkin As SheetSkin = New SheetSkin("TestSkin", Color.BlanchedAlmond, Color.Blue, Color.Wheat, Color.Gray, GridLines.Both, Color.DarkBlue, Color.LightBlue, Color.AliceBlue, Color.Yellow, Color.White, Color.Blue, False, False, True, True, True)
        Dim mySkin2 As SheetSkin = New SheetSkin(mySkin)

        mySkin2.Apply(Me.FpSpread1)

    End Sub

    ''' <summary>
    ''' A standalone SheetView, never attached to a control, serves here only as a source to build a
    ''' skin from, which is then applied to FpSpread1.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click

        ' Every property set on myView below is set before SheetSkin is constructed from it, so
        ' the skin is built from the view as it stands after those edits.
        Dim myView As SheetView = New SheetView()

        myView.GrayAreaBackColor = Color.White
        myView.DefaultStyle.Border = New LineBorder(Color.Black, 2, False, False, True, True)
        myView.ColumnHeader.DefaultStyle.BackColor = Color.Red
        Dim mySkin As SheetSkin = New SheetSkin(myView)
        mySkin.Apply(Me.FpSpread1)
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim mySkin As SheetSkin = New SheetSkin("TestSkin", Color.BlanchedAlmond, Color.Blue, Color.Wheat, Color.Gray, GridLines.Both, Color.DarkBlue, Color.LightBlue, Color.AliceBlue, Color.Yellow, Color.White, Color.Blue, False, False, True, True, True)

        mySkin.Apply(Me.FpSpread1)

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click

        Dim mySkin As SheetSkin = New SheetSkin("TestSkin", Color.BlanchedAlmond, Color.Blue, Color.Wheat, Color.Gray, GridLines.Both, Color.DarkBlue, Color.LightBlue, Color.AliceBlue, Color.Yellow, Color.White, Color.Blue, False, False, True, True, True)
        mySkin.Apply(Me.FpSpread1)
    End Sub

    ''' <summary>
    ''' Uses the same arguments as the handlers above, but applies the skin to FpSpread1's sheet
    ''' collection instead of the control.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim mySkin As SheetSkin = New SheetSkin("TestSkin", Color.BlanchedAlmond, Color.Blue, Color.Wheat, Color.Gray, GridLines.Both, Color.DarkBlue, Color.LightBlue, Color.AliceBlue, Color.Yellow, Color.White, Color.Blue, False, False, True, True, True)
        ' The cast to ICollection makes overload resolution pick the Apply overload that takes a
        ' collection, so the skin is handed the whole Sheets collection rather than the control or
        ' a single sheet.
        mySkin.Apply(CType(Me.FpSpread1.Sheets, System.Collections.ICollection))
    End Sub

    ''' <summary>
    ''' Applies the skin to the active sheet alone, so other sheets in FpSpread1 keep their look.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim mySkin As SheetSkin = New SheetSkin("TestSkin", Color.BlanchedAlmond, Color.Blue, Color.Wheat, Color.Gray, GridLines.Both, Color.DarkBlue, Color.LightBlue, Color.AliceBlue, Color.Yellow, Color.White, Color.Blue, False, False, True, True, True)
        mySkin.Apply(Me.FpSpread1.ActiveSheet)
    End Sub

    ''' <summary>
    ''' Applies a skin to the active sheet, then deserializes the Skin element from myskin.xml into
    ''' that same skin object and lists the Boolean that Deserialize returns.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim mySkin As SheetSkin = New SheetSkin("TestSkin", Color.BlanchedAlmond, Color.Blue, Color.Wheat, Color.Gray, GridLines.Both, Color.DarkBlue, Color.LightBlue, Color.AliceBlue, Color.Yellow, Color.White, Color.Blue, False, False, True, True, True)
        mySkin.Apply(Me.FpSpread1.ActiveSheet)

        Dim xmlDoc As System.Xml.XmlDocument = New System.Xml.XmlDocument()
        ' With no resolver set, the document loads without fetching any external resources it
        ' refers to.
        xmlDoc.XmlResolver = Nothing
        ' The relative path is resolved against the process's current directory, and the file is
        ' the one MenuItem19_Click writes.
        xmlDoc.Load("..\bin\myskin.xml")
        Dim xmlNode As System.Xml.XmlNode = xmlDoc.FirstChild

        ' Walks the top-level siblings, starting from the XML declaration, until it reaches the
        ' Skin element that MenuItem19_Click wrapped around the serialized skin.
        While (Not xmlNode.Name.Equals("Skin"))
            xmlNode = xmlNode.NextSibling
        End While

        Dim xmlReader As System.Xml.XmlNodeReader = New System.Xml.XmlNodeReader(xmlNode)
        ' The first Read moves the node reader onto the Skin element itself, so Deserialize starts
        ' at that element.
        xmlReader.Read()

        Dim bRet As Boolean = mySkin.Deserialize(xmlReader)
        Me.ListBox1.Items.Add(bRet)
    End Sub

    ''' <summary>
    ''' Shows in the list box, as "True" or "False", whether the original skin equals its copy made
    ''' by the copy constructor.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim mySkin As SheetSkin = New SheetSkin("TestSkin", Color.BlanchedAlmond, Color.Blue, Color.Wheat, Color.Gray, GridLines.Both, Color.DarkBlue, Color.LightBlue, Color.AliceBlue, Color.Yellow, Color.White, Color.Blue, False, False, True, True, True)
        Dim mySkin2 As SheetSkin = New SheetSkin(mySkin)
        mySkin2.Apply(FpSpread1)

        Dim bRet As Boolean = mySkin.Equals(mySkin2)
        Me.ListBox1.Items.Add(bRet.ToString())
    End Sub

    ''' <summary>
    ''' Applies a skin to FpSpread1, then lists the skin's GetHashCode value as text.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim mySkin As SheetSkin = New SheetSkin("TestSkin", Color.BlanchedAlmond, Color.Blue, Color.Wheat, Color.Gray, GridLines.Both, Color.DarkBlue, Color.LightBlue, Color.AliceBlue, Color.Yellow, Color.White, Color.Blue, False, False, True, True, True)
        mySkin.Apply(Me.FpSpread1)
        Dim iCode As Integer = mySkin.GetHashCode()

        Me.ListBox1.Items.Add(iCode.ToString())
    End Sub

    ''' <summary>
    ''' Lets the user pick a .skn file, loads a skin from its stream, and applies it to FpSpread1.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim loadDialog As OpenFileDialog = New OpenFileDialog()

        loadDialog.Filter = "skin files (*.skn)|*.skn"
        loadDialog.FilterIndex = 2
        loadDialog.InitialDirectory = Application.StartupPath
        loadDialog.RestoreDirectory = True

        ' Nothing happens if the dialog is cancelled.
        If (loadDialog.ShowDialog() = DialogResult.OK) Then
            Dim stream As Stream = loadDialog.OpenFile()
            If Not stream Is Nothing Then
                Try
                    Dim skin As SheetSkin = SheetSkin.Load(stream)
                    skin.Apply(Me.FpSpread1)
                Finally
                    stream.Close()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads a skin by file name instead of by stream and applies it to the first sheet of
    ''' FpSpread1.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim loadDialog As OpenFileDialog = New OpenFileDialog()

        loadDialog.Filter = "skin files (*.skn)|*.skn"
        loadDialog.FilterIndex = 2
        loadDialog.InitialDirectory = Application.StartupPath
        loadDialog.RestoreDirectory = True

        If (loadDialog.ShowDialog() = DialogResult.OK) Then
            Dim filenames As String() = loadDialog.FileNames

            If Not filenames Is Nothing Then
                ' Only the first selected file name is used.
                Dim skin As SheetSkin = SheetSkin.Load(filenames(0))
                skin.Apply(Me.FpSpread1.Sheets(0))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies a fixed skin to FpSpread1, then saves that skin into the stream of a file the user
    ''' picks.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim skin As SheetSkin = New SheetSkin("TestSkin", Color.White, Color.DarkGray, Color.Black, Color.Blue, GridLines.Both, Color.Blue, Color.Red, Color.White, Color.Black, Color.LightGray, Color.Gray, False, False, True, True, True)
        skin.Apply(Me.FpSpread1)

        Dim saveDialog As SaveFileDialog = New SaveFileDialog()

        saveDialog.Filter = "skin files (*.skn)|*.skn"
        saveDialog.FilterIndex = 2
        saveDialog.InitialDirectory = Application.StartupPath
        saveDialog.RestoreDirectory = True

        If (saveDialog.ShowDialog() = DialogResult.OK) Then
            Dim stream As Stream = saveDialog.OpenFile()

            If Not stream Is Nothing Then
                SheetSkin.Save(skin, stream)
                stream.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same as MenuItem17_Click, but passes the chosen file name to SheetSkin.Save instead
    ''' of an open stream.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim skin As SheetSkin = New SheetSkin("TestSkin", Color.White, Color.DarkGray, Color.Black, Color.Blue, GridLines.Both, Color.Blue, Color.Red, Color.White, Color.Black, Color.LightGray, Color.Gray, False, False, True, True, True)
        skin.Apply(Me.FpSpread1)

        Dim saveDialog As SaveFileDialog = New SaveFileDialog()

        saveDialog.Filter = "skin files (*.skn)|*.skn"
        saveDialog.FilterIndex = 2
        saveDialog.InitialDirectory = Application.StartupPath
        saveDialog.RestoreDirectory = True

        If (saveDialog.ShowDialog() = DialogResult.OK) Then
            Dim filename As String = saveDialog.FileName

            If Not filename Is Nothing Then
                SheetSkin.Save(skin, filename)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies a fixed skin, then writes it as indented UTF-8 XML to myskin.xml, which
    ''' MenuItem12_Click later reads.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim skin As SheetSkin = New SheetSkin("TestSkin", Color.White, Color.DarkGray, Color.Black, Color.Blue, GridLines.Both, Color.Blue, Color.Red, Color.White, Color.Black, Color.LightGray, Color.Gray, False, False, True, True, True)
        skin.Apply(Me.FpSpread1)

        Dim filename As String = "..\bin\myskin.xml"

        ' FileMode.Create replaces any existing myskin.xml, so each run leaves a file holding only
        ' one skin.
        Dim stream As Stream = File.Open(filename, FileMode.Create)
        Dim xmlWriter As System.Xml.XmlTextWriter = New System.Xml.XmlTextWriter(stream, System.Text.Encoding.UTF8)

        xmlWriter.Formatting = System.Xml.Formatting.Indented
        xmlWriter.Indentation = 2

        xmlWriter.WriteStartDocument()
        ' Serialize writes inside this Skin element, and MenuItem12_Click relies on that element
        ' name to find the data again.
        xmlWriter.WriteStartElement("Skin")

        skin.Serialize(xmlWriter)
        xmlWriter.WriteEndElement()
        xmlWriter.WriteEndDocument()
        ' Closing the XmlTextWriter flushes the XML and also closes the underlying file stream.
        xmlWriter.Close()
    End Sub

    ''' <summary>
    ''' Applies a fixed skin to FpSpread1, then adds 17 of its property values to ListBox1 as text,
    ''' one per line and in alphabetical order of property name except Name, so the list can be
    ''' checked against the constructor arguments.
    ''' </summary>
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click

        Dim skin As SheetSkin = New SheetSkin("TestSkin", Color.White, Color.DarkGray, Color.Black, Color.Blue, GridLines.Both, Color.Blue, Color.Red, Color.White, Color.Black, Color.LightGray, Color.Gray, False, False, True, True, True)
        skin.Apply(Me.FpSpread1)

        Me.ListBox1.Items.Add(skin.BackColor.ToString())
        Me.ListBox1.Items.Add(skin.CellBackColor.ToString())
        Me.ListBox1.Items.Add(skin.CellForeColor.ToString())
        Me.ListBox1.Items.Add(skin.EvenRowBackColor.ToString())
        Me.ListBox1.Items.Add(skin.FlatColumnHeader.ToString())
        Me.ListBox1.Items.Add(skin.FlatRowHeader.ToString())
        Me.ListBox1.Items.Add(skin.GridLineColor.ToString())
        Me.ListBox1.Items.Add(skin.GridLines.ToString())
        Me.ListBox1.Items.Add(skin.HeaderBackColor.ToString())
        Me.ListBox1.Items.Add(skin.HeaderFontBold.ToString())
        Me.ListBox1.Items.Add(skin.HeaderForeColor.ToString())
        Me.ListBox1.Items.Add(skin.Name.ToString())
        Me.ListBox1.Items.Add(skin.OddRowBackColor.ToString())
        Me.ListBox1.Items.Add(skin.SelectionBackColor.ToString())
        Me.ListBox1.Items.Add(skin.SelectionForeColor.ToString())
        Me.ListBox1.Items.Add(skin.ShowColumnHeader.ToString())
        Me.ListBox1.Items.Add(skin.ShowRowHeader.ToString())

    End Sub

    ''' <summary>
    ''' This handler and each one after it up to MenuItem36_Click only forward to MenuItem20_Click,
    ''' so every one of those menu items adds the same 17 lines.
    ''' </summary>
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        MenuItem20_Click(sender, e)
    End Sub

    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        MenuItem20_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Reset returns FpSpread1 to its default state and the list box is emptied; FpSpread2, which
    ''' MenuItem5_Click changes, is left as it is.
    ''' </summary>
    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        Me.FpSpread1.Reset()
        Me.ListBox1.Items.Clear()
    End Sub

End Class

'=====================================================
