' A Windows form that demonstrates a spreadsheet number cell type on the top-left cell of the
' active sheet. Most menu handlers build a fresh NumberCellType, set display options on it, assign
' it to cell (0, 0) and store a sample value there. The options covered include decimal separator
' and places, fixed point, leading zero, value range, negative format, digit grouping and spin
' buttons. Two handlers round-trip the cell type through an XML file: MenuItem5_Click writes it
' inside a Number element, and MenuItem4_Click loads it back, so the write must happen first or
' the load fails. Deserialization and validation results go to the list box, and
' MenuItem15_Click_1 clears both the list box and the spread.
Imports System
Imports System.Xml
Imports System.Text
Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class NumberForm

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so it must run before any handler touches
    ''' FpSpread1 or ListBox1.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

	''' <summary>
	''' Sets up the same comma-separated, three-place cell type, then reads the settings saved by
	''' MenuItem5_Click back into it and lists the Boolean that Deserialize returns.
	''' </summary>
	Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
		Dim NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType()

		NumberCellType1.DecimalSeparator = ","
		NumberCellType1.DecimalPlaces = 3
		Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = NumberCellType1
		Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.9098
		Dim xDoc As New XmlDocument()
		' With no resolver, loading does not fetch external resources such as a DTD.
		xDoc.XmlResolver = Nothing
		' The path is relative to the working directory, so it only resolves when the program runs
		' from a folder next to bin.
		xDoc.Load("..\bin\mynum.xml")
		' The first child is the XML declaration written by WriteStartDocument, so the loop moves
		' through the top-level siblings to the Number element. If no such element exists, xNode
		' becomes Nothing and reading its Name throws.
		Dim xNode As XmlNode = xDoc.FirstChild
		While Not (xNode.Name.Equals("Number"))
			xNode = xNode.NextSibling
		End While
		Dim reader As New XmlNodeReader(xNode)
		' This first Read moves the reader onto the Number element itself, so Deserialize starts
		' from that element rather than from before it.
		reader.Read()
		Dim result As Boolean = NumberCellType1.Deserialize(reader)
		Me.ListBox1.Items.Add(result)
	End Sub

	''' <summary>
	''' Writes this cell type's settings to mynum.xml, the file that MenuItem4_Click reads.
	''' </summary>
	Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
		Dim NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType()

		NumberCellType1.DecimalSeparator = ","
		NumberCellType1.DecimalPlaces = 3
		Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = NumberCellType1
		Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.9098

		Dim fname As String = "..\bin\mynum.xml"
		' FileMode.Create truncates an existing file, so each save replaces the previous one.
		Dim inStream As System.IO.Stream = File.Open(fname, FileMode.Create)
		Dim xwriter As New XmlTextWriter(inStream, System.Text.Encoding.UTF8)
		xwriter.Formatting = Formatting.Indented
		xwriter.Indentation = 2
		xwriter.WriteStartDocument()
		' The reader loop searches for the name Number, so renaming this element needs the same
		' change there.
		xwriter.WriteStartElement("Number")
		NumberCellType1.Serialize(xwriter)
		xwriter.WriteEndElement()
		xwriter.WriteEndDocument()
		' Closing flushes the buffered XML and closes the file stream. Without it the file can be
		' left incomplete or locked.
		xwriter.Close()

	End Sub

	Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
		Dim NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType()

		NumberCellType1.DecimalSeparator = ","
		NumberCellType1.DecimalPlaces = 3
		Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = NumberCellType1
		Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.9098

	End Sub

	Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
		Dim NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType()

		NumberCellType1.DecimalSeparator = ","
		NumberCellType1.DecimalPlaces = 3
		Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = NumberCellType1
		Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.9098

	End Sub

	Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
		Dim NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType()
		NumberCellType1.DecimalSeparator = ","
		NumberCellType1.DecimalPlaces = 3
		' The sample value has a zero right after the separator, which makes the fixed-point,
		' three-place display easy to see.
		NumberCellType1.FixedPoint = True

		Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = NumberCellType1
		Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.0098

	End Sub

	Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
		Dim NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType()
		NumberCellType1.DecimalSeparator = ","
		NumberCellType1.DecimalPlaces = 3
		NumberCellType1.FixedPoint = True
		' This handler matches MenuItem8_Click except that it sets LeadingZero.
		NumberCellType1.LeadingZero = FarPoint.Win.Spread.CellType.LeadingZero.No
		Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = NumberCellType1
		Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.0098
	End Sub

	Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
		Dim NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType()
		NumberCellType1.DecimalSeparator = ","
		NumberCellType1.DecimalPlaces = 3
		NumberCellType1.FixedPoint = True
		' The range is 1000 to 50000, but the stored value 443.0098 lies below MinimumValue, so
		' the cell holds an out-of-range value.
		NumberCellType1.MaximumValue = 50000
		NumberCellType1.MinimumValue = 1000

		Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = NumberCellType1
		Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 443.0098
	End Sub

	Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
		Dim NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType()
		NumberCellType1.DecimalSeparator = ","
		NumberCellType1.DecimalPlaces = 3
		NumberCellType1.FixedPoint = True
		NumberCellType1.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.Minus
		Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = NumberCellType1
		Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -443.0098
	End Sub

	Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
		Dim NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType()
		NumberCellType1.DecimalSeparator = ","
		NumberCellType1.DecimalPlaces = 3
		NumberCellType1.FixedPoint = True
		NumberCellType1.NegativeFormat = FarPoint.Win.Spread.CellType.NegativeFormat.Minus
		' This handler matches MenuItem11_Click except that it turns on NegativeRed.
		NumberCellType1.NegativeRed = True
		Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = NumberCellType1
		Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = -443.0098
	End Sub

	Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
		Dim NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType()
		NumberCellType1.DecimalSeparator = ","
		NumberCellType1.DecimalPlaces = 3
		NumberCellType1.FixedPoint = True
		' The sample 1443.034 has four integer digits, enough for the "/" group separator to
		' appear.
		NumberCellType1.Separator = "/"
		NumberCellType1.ShowSeparator = True
		Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = NumberCellType1
		Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 1443.034
	End Sub

	Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
		Dim NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType()
		NumberCellType1.DecimalSeparator = ","
		NumberCellType1.DecimalPlaces = 3
		NumberCellType1.FixedPoint = True
		NumberCellType1.Separator = "/"
		NumberCellType1.ShowSeparator = True
		Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = NumberCellType1
		Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 1443.034
	End Sub

	Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub

	''' <summary>
	''' The decimal separator is a point here. The range is 1000 to 3000.05 and contains the sample
	''' 1443.34. The spin buttons step the integer part by 5 and the decimal part by 10, and
	''' SpinWrap lets them wrap at the range ends.
	''' </summary>
	Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
		Dim NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType()
		NumberCellType1.DecimalSeparator = "."
		NumberCellType1.DecimalPlaces = 3
		NumberCellType1.FixedPoint = True
		NumberCellType1.MaximumValue = 3000.05
		NumberCellType1.MinimumValue = 1000
		NumberCellType1.SpinButton = True
		NumberCellType1.SpinDecimalIncrement = 10
		NumberCellType1.SpinIntegerIncrement = 5
		NumberCellType1.SpinWrap = True

		Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = NumberCellType1
		Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 1443.34
	End Sub

	Private Sub MenuItem15_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
		' Reset puts the spread back to its defaults, which removes any cell type and value set by
		' the other handlers.
		Me.FpSpread1.Reset()
		Me.ListBox1.Items.Clear()
	End Sub

	Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
		Dim NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType()
		NumberCellType1.DecimalSeparator = ","
		NumberCellType1.DecimalPlaces = 3
		NumberCellType1.FixedPoint = True
		NumberCellType1.MaximumValue = 50000
		NumberCellType1.MinimumValue = 1000
		Me.FpSpread1.ActiveSheet.Cells(0, 0).CellType = NumberCellType1
		Me.FpSpread1.ActiveSheet.Cells(0, 0).Value = 1443.0098
		' IsValid is checked against the cell's current value, 1443.0098, which lies inside the
		' 1000 to 50000 range. The result is listed as text.
		Dim result As Boolean = NumberCellType1.IsValid(Me.FpSpread1.ActiveSheet.Cells(0, 0).Value)
		Me.ListBox1.Items.Add(result.ToString)
	End Sub
End Class
