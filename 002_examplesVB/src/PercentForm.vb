' Demonstrates PercentCellType settings on one spreadsheet cell, row 0 column 0 of FpSpread1, with
' one menu handler per group of properties. Each handler builds a new PercentCellType, sets
' properties, then assigns it to the cell before the value, so every click replaces whatever cell
' type an earlier click set. The Serialize handler writes the cell type's settings to an XML file
' under a "Percent" element, and the Deserialize handler reads that file back. Serialize must
' therefore run before Deserialize, or Deserialize only shows an error. A reset handler clears
' both the sheet and the list of deserialization results.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType


Partial Public Class PercentForm

    Public Sub New()
        MyBase.New()


        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Deserialize handler: the cell gets a fresh type and value first, then Deserialize reads the
    ''' saved settings into that same instance, which is already assigned to the cell.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click ' Deserialize
        Dim percentCellType1 As New PercentCellType()

        percentCellType1.DecimalSeparator = ","
        percentCellType1.DecimalPlaces = 3
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = percentCellType1
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.9098

        Try
            Dim doc As New System.Xml.XmlDocument
            ' With no resolver, loading does not fetch external DTDs or entities referenced by the
            ' file.
            doc.XmlResolver = Nothing
            'Specifies file path.
            doc.Load("..\bin\myper.xml")
            ' Walks the top-level siblings past the XML declaration written by WriteStartDocument
            ' to reach the "Percent" element. If there is none, node becomes Nothing, and the
            ' exception from node.Name falls into the Catch below.
            Dim node As System.Xml.XmlNode = doc.FirstChild
            While Not node.Name.Equals("Percent")
                node = node.NextSibling
            End While
            Dim reader As New System.Xml.XmlNodeReader(node)

            ' Moves the reader onto the Percent element itself, so Deserialize starts at the
            ' element whose children Serialize wrote.
            reader.Read()

            ' Deserialize properties of PercentCellType
            Dim result As Boolean = percentCellType1.Deserialize(reader)

            ' output the result of the deserialization to ListBox
            ListBox1.Items.Add(result)
        Catch
            ' Every failure lands here with the same message, whether the file is missing, has no
            ' Percent element or fails to deserialize.
            MessageBox.Show("You have to Serialize the object first!!!!", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Serialize handler: applies the same settings as the Deserialize handler, then saves them to
    ''' the file that handler loads.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click ' Serialize

        Dim PercentCellType1 As New PercentCellType()

        ' Change properties of PercentCellType.
        PercentCellType1.DecimalSeparator = ","
        PercentCellType1.DecimalPlaces = 3
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = PercentCellType1
        FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.9098

        ' Creates xml file.
        Dim filePath As String
        ' A relative path, resolved against the process's current directory; it must match the
        ' path loaded in MenuItem4_Click.
        filePath = "..\bin\myper.xml"

        Dim fs As System.IO.Stream
        ' FileMode.Create truncates an existing file, so each save replaces the previous one.
        fs = System.IO.File.Open(filePath, System.IO.FileMode.Create)
        Dim writer As New System.Xml.XmlTextWriter(fs, System.Text.Encoding.UTF8)
        writer.Formatting = System.Xml.Formatting.Indented
        writer.Indentation = 2

        ' Writes start document.
        writer.WriteStartDocument()
        ' Writes start element.
        writer.WriteStartElement("Percent")

        ' Serialize  properties of PercentCellType
        ' and writes it into file.
        PercentCellType1.Serialize(writer)

        ' Writes end element.
        writer.WriteEndElement()
        ' Writes end document.
        writer.WriteEndDocument()

        ' Closing the writer flushes it and closes the underlying stream; until then the file may
        ' be incomplete or locked.
        writer.Close()
    End Sub

    ''' <summary>
    ''' Shows a period decimal separator with three decimal places; MenuItem8_Click applies the same
    ''' settings.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click ' DecimalSeparator
        Dim fpCellType1 As New PercentCellType
        fpCellType1.DecimalSeparator = "."
        fpCellType1.DecimalPlaces = 3
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = fpCellType1
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.3482
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click ' DecimalPlaces
        Dim fpCellType1 As New PercentCellType
        fpCellType1.DecimalSeparator = "."
        fpCellType1.DecimalPlaces = 3
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = fpCellType1
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.3482
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click ' FixedPoint
        Dim fpCellType1 As New PercentCellType
        fpCellType1.DecimalSeparator = "."
        fpCellType1.DecimalPlaces = 3
        ' Turns off fixed-point display for the three decimal places set above.
        fpCellType1.FixedPoint = False
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = fpCellType1
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.3482
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click ' LeadingZero
        Dim fpCellType1 As New PercentCellType
        fpCellType1.DecimalSeparator = "."
        fpCellType1.DecimalPlaces = 3
        ' Sets LeadingZero to No on a value above 1, so the integer part is never zero here.
        fpCellType1.LeadingZero = LeadingZero.No
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = fpCellType1
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.3482
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click ' Max/Min 
        Dim fpCellType1 As New PercentCellType
        fpCellType1.DecimalSeparator = "."
        fpCellType1.DecimalPlaces = 3
        ' The value 443.3482 lies above MaximumValue 440, so this click shows how the cell treats
        ' a value outside 100 to 440.
        fpCellType1.MaximumValue = 440
        fpCellType1.MinimumValue = 100
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = fpCellType1
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.3482
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click ' NegativeFormat/ NegativeRed
        Dim fpCellType1 As New PercentCellType
        fpCellType1.NegativeFormat = PercentNegativeFormat.NumberAndSignAfter
        fpCellType1.NegativeRed = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = fpCellType1
        ' A negative value is needed here, because NegativeFormat and NegativeRed apply only to
        ' negatives.
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -443.3482
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click ' PercentFormat
        Dim fpCellType1 As New PercentCellType
        fpCellType1.PositiveFormat = PercentPositiveFormat.SignAndNumberAfter
        fpCellType1.NegativeFormat = PercentNegativeFormat.NumberAndSignAfter
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = fpCellType1
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.3482
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click ' Separator/ShowSeparator
        Dim fpCellType1 As New PercentCellType
        fpCellType1.Separator = ","
        fpCellType1.ShowSeparator = True
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = fpCellType1
        ' The value exceeds 1000, so the integer part 1443 has a thousands group for the separator
        ' to split off.
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 1443.3482
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click ' SpinButton/SpinDecimalIncrement/SpinIntegerIncrement/Wrap
        Dim fpCellType1 As New PercentCellType
        fpCellType1.SpinButton = True
        ' Spinning is bounded to 100 to 500; with SpinWrap set, stepping past either bound wraps
        ' to the other.
        fpCellType1.SpinDecimalIncrement = 0.5
        fpCellType1.SpinIntegerIncrement = 5
        fpCellType1.SpinWrap = True
        fpCellType1.MaximumValue = 500
        fpCellType1.MinimumValue = 100
        Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = fpCellType1
        Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.3482
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        ' Restores the spreadsheet and empties the list of Deserialize results.
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub


    ''' <summary>
    ''' IsValid checks the string "200.35" before anything changes; if it fails, the cell is left as
    ''' it was. The cell then stores the string itself, not a parsed number.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click ' IsValid

        Dim cellType1 As New PercentCellType()

        ' Create a percent value.
        Dim percent As Object = "200.35"

        ' Verify that "200.35" is a valid percent value.
        Dim result As Boolean = cellType1.IsValid(percent)

        If result = True Then
            ' Change properties of PercentCellType.
            cellType1.PercentSign = "%"
            cellType1.PositiveFormat = PercentPositiveFormat.SignAndNumberAfter
            cellType1.NegativeFormat = PercentNegativeFormat.NumberAndSignAfter
            FpSpread1.ActiveSheet.Cells(0, 0).CellType = cellType1
            FpSpread1.ActiveSheet.Cells(0, 0).Value = percent
        End If

    End Sub

    ''' <summary>
    ''' Repeats MenuItem18_Click step for step: validate "200.35", then assign the type and the
    ''' string value.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click

        Dim percentCellType1 As New PercentCellType()

        ' Create a percent value.
        Dim percent As Object = "200.35"

        ' Verify that "200.35" is a valid percent value.

        Dim result As Boolean = percentCellType1.IsValid(percent)


        If result = True Then
            ' Change properties of PercentCellType.
            percentCellType1.PercentSign = "%"
            percentCellType1.PositiveFormat = PercentPositiveFormat.SignAndNumberAfter
            percentCellType1.NegativeFormat = PercentNegativeFormat.NumberAndSignAfter
            FpSpread1.ActiveSheet.Cells(0, 0).CellType = percentCellType1
            FpSpread1.ActiveSheet.Cells(0, 0).Value = percent
        End If
    End Sub
End Class
