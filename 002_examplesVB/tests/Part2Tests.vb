Imports System.IO
Imports System.Text.RegularExpressions
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports examplesVB

''' <summary>The samples of the A–D menu from CurrencyCellType to DocumentModels.</summary>
Public Class Part2Tests
    Inherits Driver

    <Fact>
    Public Sub CurrencyDeserializeAsksForTheFileFirstThenReadsWhatSerializeWrote()
        ' Removing the saved file first leaves the opening Deserialize nothing to read, so it asks
        ' for the file instead, and the test expects exactly one item from the Answering call
        ' around that pick.
        File.Delete("../bin/mycurr.xml")
        Dim sample As Form = Open(Of Form)("MenuItem19")
        Assert.Single(Answering(Sub() Pick(sample, "Deserialize")))
        ' Serialize must run before the second Deserialize so that the file it reads exists; the
        ' list then holds only the "True" that Deserialize reports, and A1 comes back in currency
        ' form.
        Pick(sample, "Serialize")
        Pick(sample, "Deserialize")
        Assert.Equal("True", List(sample).Single())
        Assert.Equal("$443,910", Spread(sample).ActiveSheet.Cells(0, 0).Text)
    End Sub

    <Fact>
    Public Sub CurrencyNegativeFormatPutsTheSignAndSymbolWhereItsNameSays()
        Dim sample As CurrencyNegForm = Open(Of CurrencyNegForm)("MenuItem20")
        Pick(sample, "SignSymbolAfter")
        Dim text As String = Spread(sample).ActiveSheet.Cells(0, 0).Text
        ' The pattern accepts digits, dots and commas, then a trailing minus and the pound sign,
        ' so the amount may use whatever grouping the culture gives.
        Assert.Matches("^[0-9.,]+-£$", text)
        Assert.Equal("SignSymbolAfter", Member(Of Label)(sample, "Label1").Text)
    End Sub

    <Fact>
    Public Sub CurrencyPositiveFormatPutsTheSymbolAfterTheAmountWithASpace()
        Dim sample As CurrencyPosForm = Open(Of CurrencyPosForm)("MenuItem21")
        Pick(sample, "CurrencySymbolAfterWithSpace")
        Assert.Equal("435.45 £", Spread(sample).ActiveSheet.Cells(0, 0).Text)
    End Sub

    <Fact>
    Public Sub CursorTypeShowsTheLoadedCursorOverTheColumnHeader()
        Dim sample As CursorTypeForm = Open(Of CursorTypeForm)("MenuItem22")
        Dim grid As FpSpread = Spread(sample)
        Pick(sample, "ColumnHeader")
        ' The cursor is read after the pick, and NotSame with Cursors.Default shows that the
        ' sample replaced the column-header cursor.
        Dim loaded As Cursor = grid.GetCursor(CursorType.ColumnHeader)
        Assert.NotSame(Cursors.Default, loaded)
        ' GetCellRectangle(0, 0, 0, 1) is the first row of column 1, and 5 pixels above its top
        ' lies in the column header of that column, where moving the mouse must show the loaded
        ' cursor.
        Dim heading As Rectangle = grid.GetCellRectangle(0, 0, 0, 1)
        Raise(grid, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, heading.X + 5, heading.Y - 5, 0))
        Assert.Same(loaded, grid.Cursor)
        Assert.Equal(3, grid.Sheets.Count)
    End Sub

    <Fact>
    Public Sub DateTimeWritesDatesWithItsOwnSeparatorAndAmPmText()
        Dim sample As Form = Open(Of Form)("MenuItem23")
        Pick(sample, "DateSeparator")
        ' The pattern wants day and month of any length and a four-digit year, joined by hyphens,
        ' then two-digit hours, minutes and seconds and a lower-case am or pm.
        Assert.Matches("^\d+-\d+-\d{4} \d\d:\d\d:\d\d (am|pm)$", Spread(sample).ActiveSheet.Cells(0, 0).Text)
    End Sub

    <Fact>
    Public Sub DateTimeFormatLongDateWritesTheDayAndMonthNames()
        Dim sample As DTFormatForm = Open(Of DTFormatForm)("MenuItem24")
        Pick(sample, "LongDate")
        ' The expected text uses the current culture's long-date format "D", so the check holds
        ' under any culture the run uses, e.g. "Tuesday, January 7, 2003" under English (United
        ' States).
        Assert.Equal(New DateTime(2003, 1, 7).ToString("D"), Spread(sample).ActiveSheet.Cells(0, 0).Text)
    End Sub

    <Fact>
    Public Sub DateTimeFormatUserDefinedTakesADateTypedInItsOwnFormat()
        Dim sample As DTFormatForm = Open(Of DTFormatForm)("MenuItem24")
        Pick(sample, "UserDefined")
        Dim grid As FpSpread = Spread(sample)
        ' The typed text follows the user-defined pattern of day/month/year, a spaced hyphen and
        ' the time, so the cell holds 25 December 2004 at 08:30:00 as a DateTime rather than as a
        ' string.
        Type(grid, 0, 0, "25/12/2004 - 08:30:00")
        Assert.Equal(New DateTime(2004, 12, 25, 8, 30, 0), grid.ActiveSheet.GetValue(0, 0))
    End Sub

    <Fact>
    Public Sub DefaultSheetAxisModelSerializeThenDeserializeReadsTheModelBack()
        Dim sample As DSAMForm = Open(Of DSAMForm)("MenuItem25")
        ' SetSize comes before the round trip, so the model that Serialize writes and Deserialize
        ' reads is the one it sized; the single "True" is the only line in the list.
        Pick(sample, "SetSize")
        Pick(sample, "Serialize")
        Pick(sample, "Deserialize")
        Assert.Equal("True", List(sample).Single())
    End Sub

    <Fact>
    Public Sub DefaultSheetDataModelBindsPatientsWithTheirAppointmentsAsChildRows()
        Dim sample As DSDMForm = Open(Of DSDMForm)("MenuItem26")
        ' One relation is reported, and the child view read below depends on it.
        Pick(sample, "ChildRelationCount")
        Assert.Equal("1", List(sample).Single())
        Dim sheet As SheetView = Spread(sample).ActiveSheet
        Assert.Equal("Abbott", sheet.GetValue(0, 0))
        ' The row is expanded before its child view is read; GetChildView(0, 0) takes row 0 and
        ' the first relation.
        sheet.ExpandRow(0, True)
        Dim appointments As SheetView = sheet.GetChildView(0, 0)
        ' Abbott has two appointment rows, and column 6 of the first one holds "Check-up".
        Assert.Equal(2, appointments.RowCount)
        Assert.Equal("Check-up", appointments.Cells(0, 6).Text)
    End Sub

    <Fact>
    Public Sub DefaultSheetSelectionModelSerializeThenDeserializeGivesBackTheSelection()
        Dim sample As DSSelMForm = Open(Of DSSelMForm)("MenuItem27")
        Pick(sample, "Serialize")
        Pick(sample, "Deserialize")
        Assert.Equal("True", List(sample).Single())
        Dim sheet As SheetView = Spread(sample).ActiveSheet
        ' Cell (2, 2) lies inside the restored selection and (0, 3) lies outside it, so the test
        ' checks both the selected block and its bound.
        Assert.True(sheet.IsSelected(2, 2))
        Assert.False(sheet.IsSelected(0, 3))
    End Sub

    <Fact>
    Public Sub DefaultSheetSpanModelSerializeThenDeserializeGivesBackTheSpan()
        Dim sample As DSSpanMForm = Open(Of DSSpanMForm)("MenuItem28")
        Pick(sample, "Serialize")
        Pick(sample, "Deserialize")
        Assert.Equal("True", List(sample).Single())
        ' The span of cell (1, 1) comes back as the whole 2 by 2 span anchored at (0, 0), which
        ' shows that the span read back still covers that cell.
        Assert.Equal("CellRange (Row=0, Column=0, RowCount=2, ColumnCount=2)", Spread(sample).ActiveSheet.GetSpanCell(1, 1).ToString())
    End Sub

    <Fact>
    Public Sub DefaultSheetStyleModelBuiltOnAnotherTakesItsStripe()
        Dim sample As Form = Open(Of Form)("MenuItem29")
        ' The menu item is named after the constructor it shows, the one that takes two Int32
        ' values and an ISheetStyleModel; the result is read from the second control, FpSpread2.
        Pick(sample, "Int32,Int32,ISheetStyleModel")
        Dim second As FpSpread = Member(Of FpSpread)(sample, "FpSpread2")
        Assert.Equal(Color.Red.ToArgb(), CellColor(second, 0, 0).ToArgb())
    End Sub

    <Fact>
    Public Sub DefaultSkinsCopyToListsTheSkinsAndReadsTheFifth()
        Dim sample As Form = Open(Of Form)("MenuItem30")
        Pick(sample, "CopyTo")
        ' The first listing puts 14 skin names into ListBox1.
        Assert.Equal(14, Member(Of ListBox)(sample, "ListBox1").Items.Count)
        Assert.Equal("Colorful2", Member(Of ListBox)(sample, "ListBox2").Items(0).ToString())
        ' A second listing appends another batch, whose fifth name is the fifth skin.
        Answering(Sub() Pick(sample, "GetAt"))
        ' The first batch takes indexes 0 to 13 and the second is appended after it, so index 18
        ' is 14 + 4, the fifth name of the second batch, and TextBox2 then shows 4.
        Member(Of ListBox)(sample, "ListBox1").SelectedIndex = 18
        Assert.Equal("4", Member(Of TextBox)(sample, "TextBox2").Text)
        ' Picking the Colorful2 skin colours the column header, which the test checks as
        ' DarkOrange.
        Pick(sample, "Colorful2")
        Assert.Equal(Color.DarkOrange.ToArgb(), Spread(sample).ActiveSheet.ColumnHeader.DefaultStyle.BackColor.ToArgb())
    End Sub

    <Fact>
    Public Sub DefaultStyleCollectionFindsEachDefaultStyle()
        Dim sample As DSCForm = Open(Of DSCForm)("MenuItem31")
        Pick(sample, "Find")
        Dim shown As String() = List(sample)
        ' Find writes a name and a "True" line for each style, 10 lines in all, starting with
        ' DataAreaDefault.
        Assert.Equal(10, shown.Length)
        Assert.Equal({"DataAreaDefault", "True"}, shown.Take(2))
        ' After other output, Find and Contains still look up each style's own name.
        Pick(sample, "恢复")
        Pick(sample, "Count")
        Pick(sample, "Find")
        Pick(sample, "Contains")
        Assert.Equal({"5", "DataAreaDefault", "True"}, List(sample).Take(3))
        ' Count adds 1 line, Find 10 and Contains 10, 21 in all; skipping 19 leaves the last pair,
        ' CornerDefault and True, which comes from Contains.
        Assert.Equal({"CornerDefault", "True"}, List(sample).Skip(19))
    End Sub

    <Fact>
    Public Sub DocumentModelsSpanJoinsTheFirstNineCells()
        Dim sample As DocumentModelForm = Open(Of DocumentModelForm)("MenuItem32")
        Pick(sample, "Span")
        Dim grid As FpSpread = Spread(sample)
        ' A1 spans the 3 by 3 block, so its own rectangle already reaches the bottom of row 2, the
        ' same bottom as the rectangle of the whole block.
        Assert.Equal(grid.GetCellRectangle(0, 0, 2, 2).Bottom, grid.GetCellRectangle(0, 0, 0, 0).Bottom)
    End Sub
End Class
