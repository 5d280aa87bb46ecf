Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports SpreadWinDemoVB.SpreadWinDemoVB

''' <summary>The demos from 冻结行/列 to 操作模式, each opened from the launcher's 示例 menu.</summary>
Public Class Part2Tests
    Inherits Driver

    <Fact>
    Public Sub FreezingKeepsTheChosenRowsAndColumnsInPlaceAndShadesThem()
        ' The demo is reached through its launcher menu item name, and each control after it is
        ' fetched by its field name on the form, so those names must match the demo exactly.
        Dim demo As freezeRowsCols = Open(Of freezeRowsCols)("MenuItem31")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        ' The combo items are strings, so "3" and "1" must match entries as text; each count takes
        ' effect only when its apply button is pressed after the choice.
        Member(Of ComboBox)(demo, "cbRow").SelectedItem = "3"
        Member(Of Button)(demo, "btnRow").PerformClick()
        Member(Of ComboBox)(demo, "cbCol").SelectedItem = "1"
        Member(Of Button)(demo, "btnCol").PerformClick()
        ' With three rows frozen, row 2 is the last frozen row. Sampling halfway across its first
        ' cell and 2 pixels below its top reads the cell's shading instead of a grid line on its
        ' edge.
        Dim frozen As Rectangle = spread.GetCellRectangle(0, 0, 2, 0)
        Assert.Equal(Color.Silver.ToArgb(), Pixel(spread, frozen.X + frozen.Width \ 2, frozen.Y + 2).ToArgb())
        ' A wheel delta of -360 is three notches downward. The frozen cell must then report
        ' exactly the same rectangle, which shows that only the rows below the band moved.
        Raise(spread, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 100, 100, -360))
        Assert.Equal(frozen, spread.GetCellRectangle(0, 0, 2, 0))
        ' The cell 5 pixels under the frozen band would be row 3 if nothing had scrolled. Any
        ' later row proves that the wheel scrolled the rows beneath the band.
        Dim under As Integer = spread.GetCellFromPixel(0, 0, frozen.X + 5, frozen.Bottom + 5).Row
        Assert.True(under > 3)
        ' An edit in a frozen row leaves the rows scrolled under it where they are.
        Type(spread, 1, 1, "Chef")
        Assert.Equal("Chef", spread.ActiveSheet.Cells(1, 1).Text)
        ' The row under the band is compared with the row captured before the edit, not with a
        ' fixed number, so the test does not depend on how far the wheel scrolled.
        Assert.Equal(under, spread.GetCellFromPixel(0, 0, frozen.X + 5, frozen.Bottom + 5).Row)
    End Sub

    <Fact>
    Public Sub GetValuesCopiesTheOrderFormToTheConfirmation()
        ' The form is filled as a user would fill it. The first and last names go into row 1 at
        ' columns 1 and 2, row 8 is clicked, and row 11 gets a list pick.
        Dim demo As getvalues = Open(Of getvalues)("menuItem9")
        Dim form As FpSpread = Member(Of FpSpread)(demo, "fpSpread1")
        Type(form, 1, 1, "Ann")
        Type(form, 1, 2, "Lee")
        ClickCell(form, 8, 1)
        Pick(form, 11, 1, 1)
        Dim service As Rectangle = form.GetCellRectangle(0, 0, 12, 1)
        ' The service cell at row 12, column 1 is pressed and released at its centre with raw
        ' mouse events. Each event has a click count of 1.
        Raise(form, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, service.X + service.Width \ 2, service.Y + service.Height \ 2, 0))
        Raise(form, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, service.X + service.Width \ 2, service.Y + service.Height \ 2, 0))
        Member(Of Button)(demo, "button1").PerformClick()
        Dim confirmation As SheetView = Member(Of FpSpread)(demo, "fpSpread2").ActiveSheet
        ' The confirmation lists its values down column 1, so the two names typed side by side in
        ' row 1 of the form land in rows 0 and 1. Row 11 must stay empty.
        Assert.Equal({"Ann", "Lee", "True", "UPS", "2-Day", ""}, {0, 1, 8, 9, 10, 11}.Select(Function(r) confirmation.Cells(r, 1).Text))
    End Sub

    <Fact>
    Public Sub ExcelLikeGroupingCollapsesAndExpandsEveryOutline()
        Dim demo As ExcelLikeGrouping = Open(Of ExcelLikeGrouping)("menuItem23")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "fpSpread1")
        Dim sheet As SheetView = spread.ActiveSheet
        Assert.Equal("Grand total", sheet.Cells(43, 0).Text)
        ' Only rows whose first cell ends in " total" are added up. The grand total in row 43 must
        ' equal that sum of column 4 to 6 decimal places, so detail rows are not counted twice.
        Assert.Equal(Enumerable.Range(0, 43).Where(Function(r) sheet.Cells(r, 0).Text.EndsWith(" total")).Sum(Function(r) CDbl(sheet.Cells(r, 4).Value)), CDbl(sheet.Cells(43, 4).Value), 6)
        ' True asks for the row outline, which must have two levels.
        Assert.Equal(2, sheet.GetRangeGroupLevels(True))
        Member(Of Button)(demo, "button2").PerformClick()
        ' A row counts as shown when its rectangle in column 4 has a nonzero height. After
        ' button2, only the listed rows are left, and every other row is collapsed away.
        Dim shown As Integer() = Enumerable.Range(0, sheet.RowCount).Where(Function(r) spread.GetCellRectangle(0, 0, r, 4).Height > 0).ToArray()
        Assert.Equal({8, 14, 23, 38, 42, 43}, shown)
        ' A zero width for column 0 shows that button2 also collapsed the column outline, not just
        ' the rows.
        Assert.Equal(0, spread.GetCellRectangle(0, 0, 8, 0).Width)
        Member(Of Button)(demo, "button1").PerformClick()
        ' After button1, column 0 must have a width again and row 1 a height again, so both
        ' outlines are expanded.
        Assert.True(spread.GetCellRectangle(0, 0, 0, 0).Width > 0 AndAlso spread.GetCellRectangle(0, 0, 1, 0).Height > 0)
    End Sub

    <Fact>
    Public Sub GroupingGathersTheRowsUnderTheHeadingDraggedToTheBarAndItsBoxUndoesIt()
        Dim spread As FpSpread = Member(Of FpSpread)(Open(Of Grouping)("menuItem10"), "fpSpread1")
        ' The press on column 4's heading starts the drag. The move and release at (40, 12) are
        ' where the test expects the group bar to take the dropped heading.
        Dim country As MouseEventArgs = Heading(spread, 4, 10)
        Raise(spread, "OnMouseDown", country)
        Raise(spread, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 40, 12, 0))
        Raise(spread, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 40, 12, 0))
        Dim sheet As SheetView = spread.ActiveSheet
        ' Grouping swaps the sheet's data model for a GroupDataModel. Row 0 then holds the group
        ' caption with its count in brackets, and the grouped record follows in row 1.
        Assert.IsType(Of GroupDataModel)(sheet.Models.Data)
        Assert.Equal("Austria (1)", sheet.Cells(0, 0).Text)
        Assert.Equal("Austria", sheet.Cells(1, 4).Text)
        ' The press and release at (20, 15) must hit the grouped heading's box in the bar. The
        ' asserts after it show that the plain model is back and row 0 again holds the first
        ' company.
        Raise(spread, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 20, 15, 0))
        Raise(spread, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 20, 15, 0))
        Assert.IsNotType(Of GroupDataModel)(sheet.Models.Data)
        Assert.Equal("Alpha Trading", sheet.Cells(0, 0).Text)
    End Sub

    <Fact>
    Public Sub HierarchyOpensAStudentsClassesWithTheirPicturesAndTheirGrades()
        Dim spread As FpSpread = Member(Of FpSpread)(Open(Of hierarchy)("menuItem11"), "fpSpread1")
        Dim student As Rectangle = spread.GetCellRectangle(0, 0, 1, 0)
        ' The point is 30 pixels left of row 1's first cell, at its vertical middle, which puts it
        ' in the row header. That is where the test expects the row's expand mark.
        Dim mark As New MouseEventArgs(MouseButtons.Left, 1, student.X - 30, student.Y + student.Height \ 2, 0)
        Raise(spread, "OnMouseDown", mark)
        Raise(spread, "OnMouseUp", mark)
        ' GetChildView(1, 0) gives the first child sheet of parent row 1. That sheet's own
        ' GetChildView(1, 0) in turn reaches the grades, with the grade in column 6.
        Dim classes As SheetView = spread.ActiveSheet.GetChildView(1, 0)
        Assert.Equal("English", classes.Cells(1, 1).Text)
        ' The CType cast throws if cell (1, 0) of the child sheet has any type other than
        ' GeneralCellType, so the test fails at that point as well.
        Assert.NotNull(CType(classes.Cells(1, 0).CellType, CellType.GeneralCellType).BackgroundImage)
        Assert.Equal("99", classes.GetChildView(1, 0).Cells(0, 6).Text)
    End Sub

    <Fact>
    Public Sub ImportExportOpensTheWorkbookAndSavesAndReopensBothFormats()
        Dim demo As importexport = Open(Of importexport)("menuItem12")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "fpSpread1")
        Dim status As Label = Member(Of Label)(demo, "label5")
        Assert.Equal("Region", spread.ActiveSheet.Cells(0, 0).Text)
        Assert.Equal(24940.0, CDbl(spread.ActiveSheet.Cells(6, 5).Value), 6)
        ' A GUID in the name keeps each run's files separate, so the Finally block deletes only
        ' the files this run created.
        Dim name As String = "importexport-test-" & Guid.NewGuid().ToString("N")
        ' label6 reads "FILE: " followed by a path. Stripping that prefix and taking the directory
        ' gives the folder where both saves are expected to land.
        Dim common As String = Path.GetDirectoryName(Member(Of Label)(demo, "label6").Text.Substring("FILE: ".Length))
        Try
            Member(Of TextBox)(demo, "textBox1").Text = name
            ' button3 saves an .xls file under the name in textBox1. Black status text counts as
            ' success, and OpenExcel then reopens the file to check that the value at (6, 5)
            ' survived.
            Member(Of Button)(demo, "button3").PerformClick()
            Assert.Equal(Color.Black, status.ForeColor)
            Assert.True(spread.OpenExcel(Path.Combine(common, name & ".xls")))
            Assert.Equal(24940.0, CDbl(spread.ActiveSheet.Cells(6, 5).Value), 6)
            Member(Of TextBox)(demo, "textBox2").Text = name
            ' button4 saves the XML file. Cell (1, 0) is then overwritten, and button2 must load
            ' the file back over it, restoring "North" and setting the import status text.
            Member(Of Button)(demo, "button4").PerformClick()
            spread.ActiveSheet.Cells(1, 0).Text = "changed"
            Member(Of Button)(demo, "button2").PerformClick()
            Assert.Equal("Spread 文件导入:", status.Text)
            Assert.Equal("North", spread.ActiveSheet.Cells(1, 0).Text)
            ' A name with no file behind it must turn the status red instead of throwing.
            Member(Of TextBox)(demo, "textBox2").Text = name & "-missing"
            Member(Of Button)(demo, "button2").PerformClick()
            Assert.Equal(Color.Red, status.ForeColor)
        Finally
            ' File.Delete does not throw for a file that does not exist, so this cleanup also runs
            ' when a save never happened.
            File.Delete(Path.Combine(common, name & ".xls"))
            File.Delete(Path.Combine(common, name & ".xml"))
        End Try
    End Sub

    <Fact>
    Public Sub MergingJoinsEqualNeighboursAlongTheChosenDirection()
        Dim demo As Merging = Open(Of Merging)("menuItem13")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "fpSpread1")
        Dim scott As Rectangle = spread.GetCellRectangle(0, 0, 0, 2), san As Rectangle = spread.GetCellRectangle(0, 0, 0, 1)
        ' This pixel lies one inside the right edge of row 0, column 2, near its top. It falls on
        ' the vertical line between columns 2 and 3, which stays drawn only while those cells are
        ' not merged.
        Dim rowLine As Func(Of Integer) = Function() Pixel(spread, scott.Right - 1, scott.Y + 3).ToArgb()
        ' This pixel lies one above the bottom of row 0, column 1, on the horizontal line between
        ' rows 0 and 1 in that column.
        Dim columnLine As Func(Of Integer) = Function() Pixel(spread, san.X + 3, san.Bottom - 1).ToArgb()
        ' The starting colour of the vertical line is taken as the grid-line colour. After
        ' radioButton2, only the vertical line vanishes; after radioButton3, only the horizontal
        ' one; radioButton1 brings the horizontal line back.
        Dim line As Integer = rowLine()
        Member(Of RadioButton)(demo, "radioButton2").PerformClick()
        Assert.NotEqual(line, rowLine())
        Assert.Equal(line, columnLine())
        Member(Of RadioButton)(demo, "radioButton3").PerformClick()
        Assert.Equal(line, rowLine())
        Assert.NotEqual(line, columnLine())
        Member(Of RadioButton)(demo, "radioButton1").PerformClick()
        Assert.Equal(line, columnLine())
    End Sub

    <Fact>
    Public Sub APlainCellIsTypedInAfterTheLastDemoClosedWithItsEditOpen()
        Dim merging As FpSpread = Member(Of FpSpread)(Open(Of Merging)("menuItem13"), "fpSpread1")
        ClickCell(merging, 2, 1)
        merging.EditMode = True
        ' The edit is left open with "Oak" and never committed before the next demo opens. The
        ' typing asserted below must still reach the new grid.
        merging.EditingControl.Text = "Oak"
        Dim spread As FpSpread = Member(Of FpSpread)(Open(Of moveRowCol)("MenuItem32"), "FpSpread1")
        Type(spread, 4, 2, "Elm")
        Assert.Equal("Elm", spread.ActiveSheet.Cells(4, 2).Text)
    End Sub

    <Fact>
    Public Sub RowsAndColumnsMoveByTheirHeaders()
        Dim demo As moveRowCol = Open(Of moveRowCol)("MenuItem32")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        Dim sheet As SheetView = spread.ActiveSheet
        Raise(spread, "OnMouseDown", Heading(spread, 1, 10))
        ' Pressing heading 1 and releasing on heading 3 moves the column. CompanyName and its data
        ' must then sit in column 3.
        Raise(spread, "OnMouseUp", Heading(spread, 3, 10))
        Assert.Equal("CompanyName", sheet.ColumnHeader.Cells(0, 3).Text)
        Assert.Equal("Alpha Trading", sheet.Cells(0, 3).Text)
        ' Both points are 10 pixels left of the cells, in the row header. Pressing on row 1 and
        ' releasing on row 4 moves that row, so BOLTS goes to row 4 and CEDAR rises to row 1.
        Dim second As Rectangle = spread.GetCellRectangle(0, 0, 1, 0), fifth As Rectangle = spread.GetCellRectangle(0, 0, 4, 0)
        Raise(spread, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, second.X - 10, second.Y + 5, 0))
        Raise(spread, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, fifth.X - 10, fifth.Y + 5, 0))
        Assert.Equal("BOLTS", sheet.Cells(4, 0).Text)
        Assert.Equal("CEDAR", sheet.Cells(1, 0).Text)
        ' With ckRowMove cleared, the same gesture must leave CEDAR in row 1.
        Member(Of CheckBox)(demo, "ckRowMove").Checked = False
        Raise(spread, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, second.X - 10, second.Y + 5, 0))
        Raise(spread, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, fifth.X - 10, fifth.Y + 5, 0))
        Assert.Equal("CEDAR", sheet.Cells(1, 0).Text)
    End Sub

    <Fact>
    Public Sub MultipleHeadersShowTwoHeaderRowsAndASpannedRowHeading()
        Dim spread As FpSpread = Member(Of FpSpread)(Open(Of MultipleHeaders)("menuItem14"), "fpSpread1")
        Dim first As Rectangle = spread.GetCellRectangle(0, 0, 0, 0)
        Assert.Equal("文字", spread.ActiveSheet.ColumnHeader.Cells(0, 2).Text)
        Assert.Equal(Color.DarkSeaGreen.ToArgb(), Pixel(spread, first.X + 5, first.Y + 5).ToArgb())
        ' The first data cell's Y equals twice its height, which places two header rows of that
        ' same height above it.
        Assert.Equal(2 * first.Height, first.Y)
        ' The line between the two row header columns stops at the first row, where 文本 spans both.
        Dim second As Rectangle = spread.GetCellRectangle(0, 0, 1, 0)
        ' The x offset of 41 left of the cells is where the test expects the divider between the
        ' two row header columns. The pixel there must differ between row 1 and row 0.
        Assert.NotEqual(Pixel(spread, second.X - 41, second.Y + 5).ToArgb(), Pixel(spread, first.X - 41, first.Y + 5).ToArgb())
    End Sub

    <Fact>
    Public Sub OperationModesSelectRowsAsTheChosenModeSays()
        Dim demo As OperationModes = Open(Of OperationModes)("menuItem15")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "fpSpread1")
        Dim sheet As SheetView = spread.ActiveSheet
        Member(Of ComboBox)(demo, "cbMode").SelectedItem = "MultiSelect"
        ClickCell(spread, 1, 1)
        ClickCell(spread, 3, 2)
        ' In MultiSelect, clicking cells in rows 1 and 3 selects both whole rows, which is checked
        ' at columns 3 and 0. A second click on row 1 takes it out of the selection.
        Assert.True(sheet.Models.Selection.IsSelected(1, 3) AndAlso sheet.Models.Selection.IsSelected(3, 0))
        ClickCell(spread, 1, 1)
        Assert.False(sheet.Models.Selection.IsSelected(1, 3))
        Member(Of ComboBox)(demo, "cbMode").SelectedItem = "SingleSelect"
        ClickCell(spread, 2, 1)
        ClickCell(spread, 4, 1)
        ' In SingleSelect, the click on row 4 replaces the selection of row 2 instead of adding to
        ' it.
        Assert.False(sheet.Models.Selection.IsSelected(2, 0))
        Assert.True(sheet.Models.Selection.IsSelected(4, 3))
        Member(Of ComboBox)(demo, "cbMode").SelectedItem = "ReadOnly"
        ClickCell(spread, 0, 0)
        spread.EditMode = True
        ' In ReadOnly, turning EditMode on produces no editing control.
        Assert.Null(spread.EditingControl)
    End Sub
End Class
