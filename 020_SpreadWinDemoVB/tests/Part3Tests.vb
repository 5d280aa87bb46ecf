Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win.Spread.Model
Imports SpreadWinDemoVB.SpreadWinDemoVB

''' <summary>The demos from 打印 to 单元格边距, each opened from the launcher's 示例 menu.</summary>
Public Class Part3Tests
    Inherits Driver

    ''' <summary>Answers a file dialog with a file name and its Save button, and any other window by closing it.</summary>
    Private Shared Function SavingAs(ByVal file As String) As Action(Of Form)
        Return Sub(window)
                   Dim all As IEnumerable(Of Control) = Descendants(window)
                   ' The file-name box is the first combo box with an editable drop-down anywhere
                   ' in the window. A window without one gets no action from this handler.
                   Dim name As ComboBox = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If name Is Nothing Then Return
                   name.Text = file
                   ' Access-key ampersands are removed before the caption is matched against
                   ' "Save". First throws if no such button exists.
                   all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
               End Sub
    End Function

    Private Shared Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        ' The recursion is depth first: each control comes before its own descendants, so the
        ' whole control tree is flattened in pre-order. Evaluation is deferred until the result is
        ' enumerated.
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    <Fact>
    Public Sub PrintingKeepsTheHeaderItsEditorSavesAndPreviewsThePagesWithIt()
        Dim page As Printing = Open(Of Printing)("menuItem16")
        Dim spread As FpSpread = Member(Of FpSpread)(page, "fpSpread1")
        Assert.Equal("Harbor Deli", spread.ActiveSheet.Cells(0, 1).Text)
        ' The selection is rows 1 to 4 and columns 1 to 3. Module1.pi must receive those as ends,
        ' for example RowEnd 4 = 1 + 4 - 1.
        spread.ActiveSheet.Models.Selection.SetSelection(1, 1, 4, 3)
        Member(Of Button)(page, "button3").PerformClick()
        ' Single throws unless exactly one PrintOpts window is open, so the options window must
        ' open and stay open.
        Dim options As PrintOpts = Application.OpenForms.OfType(Of PrintOpts)().Single()
        Assert.Equal({1, 4, 1, 3}, {Module1.pi.RowStart, Module1.pi.RowEnd, Module1.pi.ColStart, Module1.pi.ColEnd})
        ' The header's text is given a font, as the cell's "..." button does.
        Dim chosen As New Font("Liberation Serif", 14)
        Dim headerText As Action(Of Form) =
            Sub(editor)
                Member(Of RadioButton)(editor, "_Option3_0").Checked = True
                Member(Of FpSpread)(editor, "fpSpread1").ActiveSheet.Cells(0, 0).Text = "Quarterly orders"
                Member(Of FpSpread)(editor, "fpSpread1").ActiveSheet.Cells(0, 0).Font = chosen
                Member(Of Button)(editor, "button3").PerformClick()
            End Sub
        ' Answering returns the captions of the windows it answered. Only the header and footer
        ' editor may appear.
        Assert.Equal({"页眉和页脚"}, Answering(Sub() Member(Of Button)(options, "btnHeaderFooter").PerformClick(), headerText))
        ' The header string must hold the typed text between the /l and /n codes, as the editor
        ' writes it.
        Assert.Contains("/lQuarterly orders/n", Module1.pi.Header)
        ' Each new editor reads the text back in its face and size, and saves it so again.
        Dim loaded As New List(Of String)
        Dim readBack As Action(Of Form) =
            Sub(editor)
                Dim cell As Cell = Member(Of FpSpread)(editor, "fpSpread1").ActiveSheet.Cells(0, 0)
                loaded.Add(cell.Text & "|" & cell.Font.Name & "|" & cell.Font.Size)
                Member(Of Button)(editor, "button3").PerformClick()
            End Sub
        Answering(Sub() Member(Of Button)(options, "btnHeaderFooter").PerformClick(), readBack)
        Answering(Sub() Member(Of Button)(options, "btnHeaderFooter").PerformClick(), readBack)
        ' Each of the two reopenings must read back the same text, font name and size 14. The name
        ' is compared with chosen.Name, not with a literal.
        Assert.Equal(Enumerable.Repeat("Quarterly orders|" & chosen.Name & "|14", 2), loaded)
        Dim previewed As Boolean = False
        ' The preview answer only records whether the window shown is a PrintPreviewDialog.
        Answering(Sub() Member(Of Button)(options, "btnPreview").PerformClick(), Sub(preview) previewed = TypeOf preview Is PrintPreviewDialog)
        Assert.True(previewed)
        ' The options window is closed here, since the test opened it through button3.
        options.Close()
    End Sub

    <Fact>
    Public Sub PdfExportWritesTheProductsIntoTheChosenFile()
        Dim demo As PDFExport = Open(Of PDFExport)("menuItem26")
        ' A GUID keeps the file unique in the temporary folder, and the Finally block deletes it
        ' even when an assert fails.
        Dim file As String = Path.Combine(Path.GetTempPath(), "pdfexport-" & Guid.NewGuid().ToString("N") & ".pdf")
        Try
            ' SavingAs fills the save dialog. The captions collected must include the message that
            ' closes the export.
            Dim captions As List(Of String) = Answering(Sub() Member(Of Button)(demo, "btnExport").PerformClick(), SavingAs(file))
            Assert.Contains("PDF Export Complete", captions)
            ' Only the leading "%PDF" signature is checked, and ASCII decoding is enough for that.
            Dim text As String = System.Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(file))
            Assert.StartsWith("%PDF", text)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub SortingUnderTheReorderLevelFilterShowsOnlyTheRowsThatPassIt()
        Dim demo As PDFExport = Open(Of PDFExport)("menuItem26")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "fpSpread1")
        Dim sheet As SheetView = spread.ActiveSheet
        Raise(spread, "OnMouseDown", Heading(spread, 8, 8))
        ' The filter drop-down is found as the list box on the one borderless open form. Single
        ' throws if there are none or several.
        Dim list As ListBox = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.FormBorderStyle = FormBorderStyle.None).SelectMany(Function(f) f.Controls.OfType(Of ListBox)()).Single()
        list.SelectedItem = list.Items.Cast(Of Object)().First(Function(item) item.ToString() = "25")
        ' Selecting "25" alone applies nothing; the raised click commits the choice.
        Raise(list, "OnClick", EventArgs.Empty)
        ' The second click on the ProductName heading sorts it descending.
        Raise(spread, "OnMouseDown", Heading(spread, 1, 30))
        Raise(spread, "OnMouseDown", Heading(spread, 1, 30))
        ' A row counts as shown when the row filter has not filtered it out. The descending sort
        ' must put the rows that passed in reverse alphabetical order.
        Dim shown As List(Of Integer) = Enumerable.Range(0, sheet.RowCount).Where(Function(r) Not sheet.RowFilter.IsRowFilteredOut(r)).ToList()
        Assert.Equal({"Fig Jam", "Corn Syrup", "Barley Tea"}, shown.Select(Function(r) sheet.Cells(r, 1).Text))
    End Sub

    <Fact>
    Public Sub SearchListsTheMatchesAndItsDialogFindsTheNextOne()
        Dim demo As search = Open(Of search)("MenuItem34")
        Member(Of Button)(demo, "btnProgSearch").PerformClick()
        Dim results As List(Of String) = Member(Of ListBox)(demo, "lbResults").Items.Cast(Of String)().ToList()
        ' Each result reads "row=r, col=c". The first three matches must all be in the listed
        ' column 4.
        Assert.Equal({"row=2, col=4", "row=5, col=4", "row=9, col=4"}, results.Take(3))
        ' A row below the first that holds the text twice lists both cells.
        Member(Of FpSpread)(demo, "FpSpread1").ActiveSheet.Cells(1, 5).Text = "Sales"
        Member(Of Button)(demo, "btnProgSearch").PerformClick()
        Assert.Equal({"row=2, col=4", "row=2, col=6"}, Member(Of ListBox)(demo, "lbResults").Items.Cast(Of String)().Take(2))
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        ' The find dialog gets the text in its first text box. Its first button is pressed, which
        ' must leave the active cell on a cell holding "Owner".
        Answering(Sub() Member(Of Button)(demo, "btnSearch").PerformClick(),
                  Sub(find)
                      Descendants(find).OfType(Of TextBox)().First().Text = "Owner"
                      Descendants(find).OfType(Of Button)().First().PerformClick()
                  End Sub)
        Assert.Equal("Owner", spread.ActiveSheet.Cells(spread.ActiveSheet.ActiveRowIndex, spread.ActiveSheet.ActiveColumnIndex).Text)
    End Sub

    <Fact>
    Public Sub ShapesMoveByDraggingAndTheToolbarAddsMore()
        Dim demo As shapes = Open(Of shapes)("MenuItem35")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        ' The arrow must be the only ArrowShape among the grid's child controls.
        Dim arrow As ArrowShape = spread.Controls.OfType(Of ArrowShape)().Single()
        Dim before As Point = arrow.Location
        Raise(arrow, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Raise(arrow, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 40, 30, 0))
        Raise(arrow, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 40, 30, 0))
        ' The press at (10, 10) and the release at (40, 30) move the shape by the same (30, 20)
        ' offset.
        Assert.Equal(before + New Size(30, 20), arrow.Location)
        Dim toolbar As DrawingToolbar = Application.OpenForms.OfType(Of DrawingToolbar)().Single()
        Descendants(toolbar).OfType(Of Button)().First(Function(b) b.Text = "Rectangle").PerformClick()
        ' DoEvents lets queued messages run before the count is taken. Exactly one RectangleShape
        ' must then exist.
        Application.DoEvents()
        Assert.Single(spread.Controls.OfType(Of RectangleShape)())
    End Sub

    <Fact>
    Public Sub MultipleSheetsSetsTheSheetCountThatIsPicked()
        Dim demo As MultipleSheets = Open(Of MultipleSheets)("menuItem17")
        Dim counter As FpSpread = Member(Of FpSpread)(demo, "fpSpread2")
        ' The value picked in row 0, column 1 takes effect only when cell (0, 2) is clicked. The
        ' pick at index 3 must leave the main grid with 4 sheets.
        Pick(counter, 0, 1, 3)
        ClickCell(counter, 0, 2)
        Assert.Equal(4, Member(Of FpSpread)(demo, "fpSpread1").Sheets.Count)
    End Sub

    <Fact>
    Public Sub SortOrdersTheRowsByCountryThenTitleAndTheColumnsByTheActiveRow()
        Dim demo As Sort = Open(Of Sort)("menuItem18")
        Dim sheet As SheetView = Member(Of FpSpread)(demo, "fpSpread1").ActiveSheet
        Member(Of Button)(demo, "btnMultiple").PerformClick()
        ' The row count is taken from the data view, and the second sort must keep it unchanged.
        Dim rows As Integer = sheet.GetDataView(False).Count
        Dim keys As List(Of String) = Enumerable.Range(0, rows).Select(Function(r) sheet.Cells(r, 0).Text & "|" & sheet.Cells(r, 1).Text).ToList()
        ' Each key joins country and title with "|". The rows are already in order when ordinal
        ' sorting of the keys leaves the list as it is.
        Assert.Equal(keys.OrderBy(Function(k) k, StringComparer.Ordinal), keys)
        Assert.Equal("Austria", sheet.Cells(0, 0).Text)
        Assert.NotEmpty(sheet.Cells(0, 0).Note)
        ' Pressing btnMultiple again must reverse the order, which puts USA first.
        Member(Of Button)(demo, "btnMultiple").PerformClick()
        Assert.Equal("USA", sheet.Cells(0, 0).Text)
        Assert.Equal(rows, sheet.GetDataView(False).Count)
    End Sub

    <Fact>
    Public Sub SpansJoinTheirCells()
        Dim spread As FpSpread = Member(Of FpSpread)(Open(Of spans)("menuItem19"), "FpSpread1")
        ' Cell (1, 0) spans two columns, so its width equals the widths of columns 0 and 1 as
        ' measured in row 0. Cell (3, 2) likewise spans rows 3 and 4, measured in column 3.
        Assert.Equal(spread.GetCellRectangle(0, 0, 0, 0).Width + spread.GetCellRectangle(0, 0, 0, 1).Width, spread.GetCellRectangle(0, 0, 1, 0).Width)
        Assert.Equal(spread.GetCellRectangle(0, 0, 3, 3).Height + spread.GetCellRectangle(0, 0, 4, 3).Height, spread.GetCellRectangle(0, 0, 3, 2).Height)
    End Sub

    <Fact>
    Public Sub SkinsApplyFromTheListAndTheCustomSkinWindowOpensOnItsThirdTab()
        Dim demo As Form = Open(Of Form)("MenuItem39")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        Dim header As Rectangle = spread.GetCellRectangle(0, 0, 0, 0)
        ' The pixel 5 above cell (0, 0) is in the column header, where applying a skin must change
        ' the colour.
        Dim plain As Integer = Pixel(spread, header.X + 5, header.Y - 5).ToArgb()
        Member(Of ListBox)(demo, "ListBox1").SelectedIndex = 4
        Assert.NotEqual(plain, Pixel(spread, header.X + 5, header.Y - 5).ToArgb())
        Dim tab As Integer = -1
        ' The custom skin window must open with its only TabControl on index 2, the third tab.
        Answering(Sub() Member(Of Button)(demo, "Button1").PerformClick(), Sub(skins) tab = Descendants(skins).OfType(Of TabControl)().Single().SelectedIndex)
        Assert.Equal(2, tab)
    End Sub

    <Fact>
    Public Sub SubEditorsCalculateAndSetTheClockTime()
        Dim spread As FpSpread = Member(Of FpSpread)(Open(Of subEditors)("MenuItem36"), "FpSpread1")
        ClickCell(spread, 0, 0)
        PressF4(spread)
        ' The later calculator rounds drive this same form object, so each F4 must show it again.
        Dim calculator As Form = Application.OpenForms.OfType(Of subEditors.calculator)().Single()
        For Each key As String In {"*", "2", "="}
            Descendants(calculator).OfType(Of Button)().First(Function(b) b.Text = key).PerformClick()
        Next
        Descendants(calculator).OfType(Of Button)().First(Function(b) b.Text = "确定").PerformClick()
        ' The keys "*", "2" and "=" applied to the cell's value must leave 200.
        Assert.Equal(200.0, CDbl(spread.ActiveSheet.Cells(0, 0).Value), 6)
        ' A second operand with a decimal point is added to the whole first one.
        ClickCell(spread, 0, 0)
        PressF4(spread)
        For Each key As String In {"+", ".", "5", "="}
            Descendants(calculator).OfType(Of Button)().First(Function(b) b.Text = key).PerformClick()
        Next
        Descendants(calculator).OfType(Of Button)().First(Function(b) b.Text = "确定").PerformClick()
        ' ".5" is taken as 0.5 and added to 200, giving 200.5.
        Assert.Equal(200.5, CDbl(spread.ActiveSheet.Cells(0, 0).Value), 6)
        ClickCell(spread, 1, 2)
        PressF4(spread)
        Dim clock As Form = Application.OpenForms.OfType(Of subEditors.clkEditor)().Single()
        ' The clock window's caption must show the cell's time in short time format.
        Assert.Equal(CDate(spread.ActiveSheet.Cells(1, 2).Text).ToShortTimeString(), clock.Text)
        Descendants(clock).OfType(Of Button)().First(Function(b) b.Text = "取消").PerformClick()
        ' Cancel must hide the clock window. The same object is opened again by the next F4.
        Assert.False(clock.Visible)
        ' A time typed wrong into the clock is refused, and the cell keeps its time.
        Dim time As Object = spread.ActiveSheet.Cells(1, 2).Value
        PressF4(spread)
        Dim face As FpSpread = Member(Of FpSpread)(clock, "ss")
        face.EditMode = True
        ' "25:99:00" is out of range for a time, so confirming it must leave the cell's value
        ' unchanged.
        face.EditingControl.Text = "25:99:00"
        Descendants(clock).OfType(Of Button)().First(Function(b) b.Text = "确定").PerformClick()
        Assert.Equal(time, spread.ActiveSheet.Cells(1, 2).Value)
        ' The percent editor takes 33% as a value and gives it back.
        ClickCell(spread, 2, 3)
        PressF4(spread)
        Dim percent As Form = Application.OpenForms.OfType(Of subEditors.vEditor)().Single()
        Descendants(percent).OfType(Of Button)().First(Function(b) b.Text = "确定").PerformClick()
        ' Confirming the percent editor without any change must leave 0.33.
        Assert.Equal(0.33, CDbl(spread.ActiveSheet.Cells(2, 3).Value), 6)
    End Sub

    ''' <summary>F4 pressed in the cell's editor (the grid edits the clicked cell at once here).</summary>
    Private Shared Sub PressF4(ByVal spread As FpSpread)
        ' Reflection calls the grid's non-public ProcessCmdKey with an empty Message and F4, as if
        ' the key were pressed. If GetMethod finds nothing, Invoke fails with an exception.
        GetType(FpSpread).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(spread, New Object() {New Message(), Keys.F4})
        ' DoEvents lets the sub-editor window appear before the caller searches
        ' Application.OpenForms.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub UndoTakesBackAnEditATabRenameAndAColumnMove()
        Dim demo As Undo = Open(Of Undo)("menuItem21")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        Dim sheet As SheetView = spread.ActiveSheet
        Raise(spread, "OnMouseDown", Heading(spread, 1, 10))
        Raise(spread, "OnMouseUp", Heading(spread, 3, 10))
        Assert.Equal("LastName", sheet.ColumnHeader.Cells(0, 3).Text)
        Type(spread, 0, 3, "Allen")
        ' The double-click 60 pixels in and 8 above the bottom of the client area is where the
        ' test expects the sheet tab. The tab's text box must then appear.
        Dim tab As New MouseEventArgs(MouseButtons.Left, 2, 60, spread.ClientSize.Height - 8, 0)
        Raise(spread, "OnMouseDoubleClick", tab)
        Dim name As TextBox = spread.Controls.OfType(Of TextBox)().Single()
        name.Text = "Staff"
        ' Enter commits the new name.
        Raise(name, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("Staff", sheet.SheetName)
        Dim undo As Button = Member(Of Button)(demo, "button6")
        ' The undo steps come off in reverse order: the rename, then the "Allen" edit back to
        ' "Adams", then the column move back to column 1.
        undo.PerformClick()
        Assert.Equal("Sheet1", sheet.SheetName)
        undo.PerformClick()
        Assert.Equal("Adams", sheet.Cells(0, 3).Text)
        undo.PerformClick()
        Assert.Equal("LastName", sheet.ColumnHeader.Cells(0, 1).Text)
    End Sub

    <Fact>
    Public Sub UndoOfASortKeepsTheRecordsAndTheRowsStillGroup()
        Dim demo As Undo = Open(Of Undo)("menuItem21")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        Dim sheet As SheetView = spread.ActiveSheet
        ' The CType cast throws if DataSource is not a DataSet. The record count taken here must
        ' still hold after the sort is undone.
        Dim records As Integer = CType(sheet.DataSource, DataSet).Tables(0).Rows.Count
        Raise(spread, "OnMouseDown", Heading(spread, 1, 10))
        ' A press and release on the same heading is a click, which sorts the column; button6 then
        ' undoes that sort.
        Raise(spread, "OnMouseUp", Heading(spread, 1, 10))
        Member(Of Button)(demo, "button6").PerformClick()
        Assert.Equal(records, CType(sheet.DataSource, DataSet).Tables(0).Rows.Count)
        Raise(spread, "OnMouseDown", Heading(spread, 1, 10))
        Raise(spread, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 40, 12, 0))
        Raise(spread, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 40, 12, 0))
        ' Dragging the heading to the bar afterwards must still group the rows.
        Assert.IsType(Of GroupDataModel)(sheet.Models.Data)
    End Sub

    <Fact>
    Public Sub ViewportsSplitTheGridAtTheChosenRowAndColumn()
        Dim demo As viewports = Open(Of viewports)("MenuItem37")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        ' This is row 5's rectangle before any split. Its position is used as the reference point
        ' for the viewports.
        Dim fifth As Rectangle = spread.GetCellRectangle(0, 0, 5, 1)
        Member(Of ComboBox)(demo, "cbRow").SelectedItem = "5"
        Member(Of Button)(demo, "btnRow").PerformClick()
        Raise(spread, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 100, 100, -120))
        ' The wheel scrolls the upper viewport, so its top pixel must no longer show row 0.
        Assert.NotEqual(0, spread.GetCellFromPixel(0, 0, fifth.X + 5, spread.GetViewportRectangle(0, 0).Y + 5).Row)
        ' The lower viewport starts at row 5, so the same spot must still show row 5.
        Assert.Equal(5, spread.GetCellFromPixel(0, 0, fifth.X + 5, fifth.Y + 8).Row)
        ' No viewport shows row 0 now (the wheel scrolled the upper one), so a column split
        ' measured on row 0 meets the demo's own message.
        Member(Of ComboBox)(demo, "cbCol").SelectedItem = "2"
        ' Answering with only the action returns the captions of what appeared. Here that must be
        ' exactly the demo's "Viewport" message.
        Assert.Equal({"Viewport"}, Answering(Sub() Member(Of Button)(demo, "btnCol").PerformClick()))
        ' A click in the lower viewport makes it the active one; a second split divides it at a row it shows.
        Dim lower As New MouseEventArgs(MouseButtons.Left, 1, fifth.X + 5, spread.GetViewportRectangle(1, 0).Y + 5, 0)
        Raise(spread, "OnMouseDown", lower)
        Raise(spread, "OnMouseUp", lower)
        Member(Of ComboBox)(demo, "cbRow").SelectedItem = "7"
        Member(Of Button)(demo, "btnRow").PerformClick()
        ' Viewport 1 must keep row 5 at its top, and the new viewport 2 must start at row 7.
        Assert.Equal(5, spread.GetViewportTopRow(1))
        Assert.Equal(7, spread.GetCellFromPixel(0, 0, fifth.X + 5, spread.GetViewportRectangle(2, 0).Y + 5).Row)
        ' A split of the middle viewport leaves the lowest its height.
        Dim lowest As Integer = spread.GetViewportRectangle(2, 0).Height
        Raise(spread, "OnMouseDown", lower)
        Raise(spread, "OnMouseUp", lower)
        Member(Of ComboBox)(demo, "cbRow").SelectedItem = "6"
        Member(Of Button)(demo, "btnRow").PerformClick()
        Assert.Equal(6, spread.GetViewportTopRow(2))
        ' Viewport 2's top row must be 6, and the lowest viewport, now index 3, must keep the
        ' height measured before this split.
        Assert.Equal(lowest, spread.GetViewportRectangle(3, 0).Height)
    End Sub

    <Fact>
    Public Sub ViewportsSplitAtARowInViewFromTheRightPaneOfAColumnSplit()
        Dim demo As viewports = Open(Of viewports)("MenuItem37")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        Member(Of ComboBox)(demo, "cbCol").SelectedItem = "2"
        Member(Of Button)(demo, "btnCol").PerformClick()
        ' After the column split, (0, 1) is the right-hand pane. The click at its corner makes
        ' that pane the active one.
        Dim right As Rectangle = spread.GetViewportRectangle(0, 1)
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, right.X + 5, right.Y + 5, 0)
        Raise(spread, "OnMouseDown", click)
        Raise(spread, "OnMouseUp", click)
        ' The row just above the view is out of it.
        Raise(spread, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, right.X + 5, right.Y + 5, -120))
        ' One notch down, the row just above the top row of view 0 is out of view, so a split
        ' there must bring up the "Viewport" message.
        Member(Of ComboBox)(demo, "cbRow").SelectedItem = CStr(spread.GetViewportTopRow(0) - 1)
        Assert.Equal({"Viewport"}, Answering(Sub() Member(Of Button)(demo, "btnRow").PerformClick()))
        Raise(spread, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, right.X + 5, right.Y + 5, 120))
        Member(Of ComboBox)(demo, "cbRow").SelectedItem = "5"
        ' After scrolling back, row 5 is in view. The split must then go ahead without any
        ' message, and viewport 1 must start at row 5.
        Assert.Empty(Answering(Sub() Member(Of Button)(demo, "btnRow").PerformClick()))
        Assert.Equal(5, spread.GetViewportTopRow(1))
    End Sub

    <Fact>
    Public Sub XmlExportWritesEachRowUnderItsCollectionElement()
        Dim demo As xmlExport = Open(Of xmlExport)("MenuItem38")
        Dim file As String = Path.Combine(Path.GetTempPath(), "xmlexport-" & Guid.NewGuid().ToString("N") & ".xml")
        Try
            Answering(Sub() Member(Of Button)(demo, "btnSave").PerformClick(), SavingAs(file))
            Dim root As Xml.Linq.XElement = Xml.Linq.XElement.Load(file)
            Assert.Equal("fpRoot", root.Name.LocalName)
            ' The root is fpRoot with one fpRow per record, so 20 of them. The first row's
            ' CompanyName element carries the company.
            Assert.Equal(20, root.Elements("fpRow").Count())
            Assert.Equal("Alpha Trading", root.Elements("fpRow").First().Element("CompanyName").Value)
            ' Unformatted, the stored values: an empty field is an empty element.
            Member(Of RadioButton)(demo, "unformatted").Checked = True
            ' The unformatted export goes to a second file named with ".xml" added again. Both
            ' files are deleted in the Finally block.
            Answering(Sub() Member(Of Button)(demo, "btnSave").PerformClick(), SavingAs(file & ".xml"))
            root = Xml.Linq.XElement.Load(file & ".xml")
            Assert.Equal(20, root.Elements("fpRow").Count())
            Assert.Equal("", root.Elements("fpRow").First().Element("Region").Value)
        Finally
            IO.File.Delete(file)
            IO.File.Delete(file & ".xml")
        End Try
    End Sub

    <Fact>
    Public Sub ZoomScalesTheCells()
        Dim demo As Zoom = Open(Of Zoom)("menuItem20")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "fpSpread1")
        Dim width As Integer = spread.GetCellRectangle(0, 0, 4, 1).Width
        Member(Of NumericUpDown)(demo, "numericUpDown1").Value = 2D
        ' A zoom of 2 must double the cell's width exactly.
        Assert.Equal(2 * width, spread.GetCellRectangle(0, 0, 4, 1).Width)
    End Sub

    <Fact>
    Public Sub ScrollingTipsTheTopRowWithItsNumberWhereChosen()
        Dim demo As scrollingGrid = Open(Of scrollingGrid)("MenuItem40")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        Dim bar As VScrollBar = spread.Controls.OfType(Of VScrollBar)().Single()
        ' The thumb position is set to ten times row 1's height.
        Dim rows As Integer = spread.GetCellRectangle(0, 0, 1, 0).Height * 10
        Member(Of RadioButton)(demo, "radioButtonFirst").Checked = True
        Raise(bar, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbTrack, rows))
        Dim tip As Label = spread.Controls.OfType(Of Label)().Single()
        ' The tip's first line, up to the line feed, must read "11", and the rest of the tip must
        ' hold the row's product.
        Assert.Equal("11", tip.Text.Split(ControlChars.Lf).First())
        Assert.Contains("Queso Cabrales", tip.Text)
        Raise(bar, "OnScroll", New ScrollEventArgs(ScrollEventType.EndScroll, rows))
        ' EndScroll must hide the tip.
        Assert.False(tip.Visible)
    End Sub

    <Fact>
    Public Sub PreviewRowsShowTheChosenColumnAndHide()
        Dim demo As previewRow = Open(Of previewRow)("MenuItem41")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        Dim withPreview As Integer = spread.GetCellRectangle(0, 0, 1, 0).Y
        Member(Of NumericUpDown)(demo, "numericUpDownColumnIndex").Value = 6
        Assert.Equal(6, spread.ActiveSheet.PreviewRowInfo.ColumnIndex)
        Member(Of CheckBox)(demo, "ckVisible").Checked = False
        ' Row 1's Y is measured while previews show. Hiding them must move the row up.
        Assert.True(spread.GetCellRectangle(0, 0, 1, 0).Y < withPreview)
    End Sub

    <Fact>
    Public Sub TitlesTakeTheTextTypedAndHide()
        Dim demo As titleSubTitle = Open(Of titleSubTitle)("MenuItem42")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        Dim text As TextBox = Member(Of TextBox)(demo, "txtSpreadTitle")
        text.Text = "Quarterly report"
        ' The title is taken on KeyUp with Enter. Hiding it must move the first cell up by exactly
        ' the title's height.
        Raise(text, "OnKeyUp", New KeyEventArgs(Keys.Enter))
        Assert.Equal("Quarterly report", spread.TitleInfo.Text)
        Dim top As Integer = spread.GetCellRectangle(0, 0, 0, 0).Y
        Member(Of CheckBox)(demo, "ckSpreadVisible").Checked = False
        Assert.Equal(top - spread.TitleInfo.Height, spread.GetCellRectangle(0, 0, 0, 0).Y)
    End Sub

    <Fact>
    Public Sub ColumnGroupFooterSumsEachGroupAndRegroupsFromTheBar()
        Dim spread As FpSpread = Member(Of FpSpread)(Open(Of columnGroupFooter)("MenuItem43"), "FpSpread1")
        Dim sheet As SheetView = spread.ActiveSheet
        Assert.Equal("1 (2)", sheet.Cells(0, 0).Text)
        Assert.Equal("Count: 2", sheet.Cells(3, 2).Text)
        ' Row 3 is the first group's footer. It must hold the count in column 2 and the sum in
        ' column 5.
        Assert.Equal("Sum: 37", sheet.Cells(3, 5).Text)
        Raise(spread, "OnMouseDown", Heading(spread, 3, 10))
        Raise(spread, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 200, 12, 0))
        ' Rows where r Mod 3 = 0 are group captions read in column 0; the other rows are read in
        ' column 1. So r=0 gives "1 (2)", r=1 and r=2 give products, and r=3 gives "2 (3)".
        Assert.Equal({"1 (2)", "Apple Juice", "Barley Tea", "2 (3)"}, Enumerable.Range(0, 4).Select(Function(r) sheet.Cells(r, If(r Mod 3 = 0, 0, 1)).Text))
    End Sub

    <Fact>
    Public Sub CellPaddingLoadsAndSetsTheClickedCellsPadding()
        Dim demo As Form = Open(Of Form)("MenuItem44")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        ClickCell(spread, 2, 1)
        Member(Of NumericUpDown)(demo, "nrLeft").Value = 12
        ' Setting nrLeft must give the active cell its left padding.
        Assert.Equal(12, spread.ActiveSheet.Cells(2, 1).CellPadding.Left)
        ClickCell(spread, 3, 1)
        ' Clicking another cell must load that cell's own padding, 0. Clicking back must load 12
        ' again.
        Assert.Equal(0D, Member(Of NumericUpDown)(demo, "nrLeft").Value)
        ClickCell(spread, 2, 1)
        Assert.Equal(12D, Member(Of NumericUpDown)(demo, "nrLeft").Value)
        ' The summary row closes the sheet, totalling the quantities above it.
        Dim sheet As SheetView = spread.ActiveSheet
        Assert.Equal("清单:", sheet.Cells(sheet.RowCount - 1, 1).Text)
        ' The last row must total column 3 of rows 0 to 15. CDbl throws if any of those cells
        ' holds a value that is not numeric.
        Assert.Equal(Enumerable.Range(0, 16).Sum(Function(r) CDbl(sheet.GetValue(r, 3))), CDbl(sheet.GetValue(sheet.RowCount - 1, 3)))
    End Sub
End Class
