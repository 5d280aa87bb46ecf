' Shows off a spreadsheet currency cell type. Each menu handler builds a fresh CurrencyCellType,
' sets a few of its properties and applies it, with a sample value, to cell (0, 0) of the active
' sheet. Two handlers round-trip the cell type through XML: Serialize writes its settings inside a
' Currency element of a file under ..\bin, and Deserialize reads that file back, so serializing
' has to happen first. A reset handler clears the spreadsheet and the list of deserialization
' results.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Xml
Imports System.IO
Imports System.Text

Public Class CurrencyForm

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Rebuilds the same cell type as the Serialize handler, then tries to restore settings from
    ''' the saved file and adds the Boolean returned by Deserialize to the list box.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click ' Deserialize
        Dim curr As New CurrencyCellType

        curr.DecimalSeparator = ","
        curr.DecimalPlaces = 3

        FpSpread1.ActiveSheet.Cells(0, 0).CellType = curr
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.9098

        Try
            Dim xmldoc As New XmlDocument
            ' Clearing the resolver keeps Load from fetching external DTDs or entities that the
            ' file refers to.
            xmldoc.XmlResolver = Nothing

            ' The path is relative to the current working directory and matches the one the
            ' Serialize handler writes.
            xmldoc.Load("..\bin\mycurr.xml")

            ' Skips earlier top-level nodes, such as the XML declaration written by
            ' WriteStartDocument, until it reaches the Currency element. Without a Currency
            ' element the walk runs past the last sibling, and the resulting exception is handled
            ' by the Catch block.
            Dim node As XmlNode = xmldoc.FirstChild

            While Not node.Name.Equals("Currency")
                node = node.NextSibling
            End While

            Dim reader As New XmlNodeReader(node)
            ' A new XmlNodeReader starts before its node, so this Read positions it on the
            ' Currency element before Deserialize consumes it.
            reader.Read()
            Dim result As Boolean = curr.Deserialize(reader)

            ListBox1.Items.Add(result)


        Catch
            ' Any failure in the Try block shows this message, not only a missing file.
            MessageBox.Show("You have to Serialize the object first!!!!", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the configured cell type into ..\bin\mycurr.xml, replacing any earlier file, for the
    ''' Deserialize handler to read back.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click 'Serialize
        Dim curr As New CurrencyCellType

        curr.DecimalSeparator = ","
        curr.DecimalPlaces = 3

        FpSpread1.ActiveSheet.Cells(0, 0).CellType = curr
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.9098

        Dim filename As String = "..\bin\mycurr.xml"
        Dim writer As Stream = File.Open(filename, FileMode.Create)
        Dim xmlwriter As New XmlTextWriter(writer, Encoding.UTF8)

        xmlwriter.Formatting = Formatting.Indented
        xmlwriter.Indentation = 2

        xmlwriter.WriteStartDocument()
        ' Deserialize searches for this wrapper element, and Serialize writes the cell type's own
        ' content inside it.
        xmlwriter.WriteStartElement("Currency")


        curr.Serialize(xmlwriter)

        xmlwriter.WriteEndElement()
        xmlwriter.WriteEndDocument()
        ' Closing flushes the XML writer and closes the underlying file stream.
        xmlwriter.Close()
    End Sub

    ''' <summary>
    ''' Each property handler creates a new cell type, so settings from earlier clicks do not carry
    ''' over to cell (0, 0).
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click   'CurrencySymbol
        Dim curr As New CurrencyCellType

        curr.CurrencySymbol = Chr(163)
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = curr
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.9098


    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click  'DecimalSeparator

        Dim curr As New CurrencyCellType

        curr.CurrencySymbol = Chr(163)
        curr.DecimalSeparator = "."
        curr.DecimalPlaces = 3
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = curr
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.3482
    End Sub

    ''' <summary>
    ''' Applies exactly the same settings and value as the DecimalSeparator handler.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click   'DecimalPlaces

        Dim curr As New CurrencyCellType

        curr.CurrencySymbol = Chr(163)
        curr.DecimalSeparator = "."
        curr.DecimalPlaces = 3
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = curr
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.3482

    End Sub

    ''' <summary>
    ''' The only difference from the DecimalPlaces handler is that FixedPoint is turned off while
    ''' DecimalPlaces stays at 3.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click '"FixedPoint"

        Dim curr As New CurrencyCellType

        curr.CurrencySymbol = Chr(163)
        curr.DecimalSeparator = "."
        curr.DecimalPlaces = 3
        curr.FixedPoint = False
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = curr
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.3482

    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click '"LeadingZero"

        Dim curr As New CurrencyCellType

        curr.CurrencySymbol = Chr(163)
        curr.DecimalSeparator = "."
        curr.DecimalPlaces = 3
        curr.LeadingZero = LeadingZero.Yes
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = curr
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.3482

    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click 'Maximum/MinimumValue

        Dim curr As New CurrencyCellType

        curr.CurrencySymbol = Chr(163)
        curr.DecimalSeparator = "."
        curr.DecimalPlaces = 3
        ' The sample value 443.3482 lies above the 440 maximum, so this cell shows how the type
        ' treats a value outside the 100 to 440 range.
        curr.MaximumValue = 440
        curr.MinimumValue = 100
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = curr
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.3482

    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click '"NegativeFormat/NegativeRed"

        Dim curr As New CurrencyCellType

        curr.CurrencySymbol = Chr(163)
        curr.NegativeFormat = 14
        curr.NegativeRed = True
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = curr
        ' A negative value is needed for NegativeFormat and NegativeRed to have any visible
        ' effect.
        FpSpread1.ActiveSheet.Cells(0, 0).Value = -443.3482

    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click 'PositiveFormat

        Dim curr As New CurrencyCellType

        curr.CurrencySymbol = Chr(163)
        curr.PositiveFormat = 2
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = curr
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.3482

    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click 'Separator/ShowSeparator

        Dim curr As New CurrencyCellType

        curr.CurrencySymbol = Chr(163)
        curr.Separator = ","
        curr.ShowSeparator = True
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = curr
        ' The value is above 1000, so there is a thousands group for the separator to split.
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 1443.3482


    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click   'ShowCurrencySymbol

        Dim curr As New CurrencyCellType

        curr.CurrencySymbol = Chr(163)

        curr.ShowCurrencySymbol = True
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = curr
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 1443.3482

    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click 'SpinButton/SpinDecimalIncrement/SpinIntegerIncrement/SpinWrap

        Dim curr As New CurrencyCellType

        curr.CurrencySymbol = Chr(163)

        curr.SpinButton = True
        curr.SpinDecimalIncrement = 0.5
        curr.SpinIntegerIncrement = 5
        ' The range of 100 to 500 set below gives the wrapping spin button its bounds. Integer
        ' steps are 5 and decimal steps are 0.5.
        curr.SpinWrap = True
        curr.MaximumValue = 500
        curr.MinimumValue = 100

        FpSpread1.ActiveSheet.Cells(0, 0).CellType = curr
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.3482

    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        ' Reset returns the spreadsheet to its initial state, which drops the cell type and value
        ' on cell (0, 0). Clearing the list removes earlier deserialization results.
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub
End Class
