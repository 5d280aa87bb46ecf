Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports SpreadWinDemoVB.SpreadWinDemoVB

''' <summary>The demos from 自动完成 to 公式条, each opened from the launcher's 示例 menu.</summary>
Public Class Part1Tests
    Inherits Driver

    <Fact>
    Public Sub TheLauncherStartsWithAutoCompleteAndOpensEachDemoInItsWindow()
        ' AutoComplete is already open when the launcher starts, before any menu item is clicked.
        Assert.IsType(Of AutoComplete)(Launcher.ActiveMdiChild)
        Dim demo As Form = Open(Of Form)("MenuItem27")
        ' MenuItem27 opens the cursorType window, whose caption is 条件格式化.
        Assert.IsType(Of Global.SpreadWinDemoVB.SpreadWinDemoVB.cursorType)(demo)
        Assert.Equal("条件格式化", demo.Text)
        Assert.Equal(FormWindowState.Maximized, demo.WindowState)
        ' Opening a demo replaces the previous child window, so only the new one remains.
        Assert.Single(Launcher.MdiChildren)
    End Sub

    <Fact>
    Public Sub AutoCompleteOffersTheCustomNamesAndTheColumnsOwnEntries()
        Dim demo As AutoComplete = Open(Of AutoComplete)("menuItem22")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "fpSpread1")
        ' The column is chosen before the click, so the editor that opens at row 2, column 1
        ' already carries that column's name list.
        Member(Of ComboBox)(demo, "cbColumn").SelectedIndex = 1
        ClickCell(spread, 2, 1)
        Dim names As TextBox = CType(spread.EditingControl, TextBox)
        Assert.Equal(AutoCompleteSource.CustomSource, names.AutoCompleteSource)
        Assert.Equal(AutoCompleteMode.SuggestAppend, names.AutoCompleteMode)
        Assert.Contains("Benjamin", names.AutoCompleteCustomSource.Cast(Of String)())
        Assert.Contains("Anna Berg", names.AutoCompleteCustomSource.Cast(Of String)())
        ' Enter ends the edit, so the next click opens a fresh editor that uses the newly chosen
        ' fill source.
        PressEnter(spread)
        Member(Of ComboBox)(demo, "cbAutofillSource").SelectedIndex = 1
        ClickCell(spread, 3, 1)
        Dim box As TextBox = CType(spread.EditingControl, TextBox)
        ' With the second fill source, the names come from the column's own entries rather than
        ' the custom list, so Anna Berg is no longer offered.
        Assert.DoesNotContain("Anna Berg", box.AutoCompleteCustomSource.Cast(Of String)())
        ' "Ma" lists Mark and Marry: Down, Down and Enter take Marry, and Enter then keeps it.
        For Each key As Char In "Ma"
            ' &H102 is WM_CHAR: each character is typed into the editor as the message loop would
            ' deliver it.
            Send(box, &H102, AscW(key))
        Next
        For Each key As Keys In {Keys.Down, Keys.Down, Keys.Enter, Keys.Enter}
            ' &H100 is WM_KEYDOWN, so these keys go through PreProcessMessage first in Send.
            Send(box, &H100, key)
        Next
        Assert.Equal("Marry", spread.ActiveSheet.Cells(3, 1).Value)
    End Sub

    ''' <summary>A key or character as the message loop hands it on: a key first to the form's handling (the grid's among it), then, where none takes it, to the control.</summary>
    Private Shared Sub Send(ByVal control As Control, ByVal kind As Integer, ByVal key As Integer)
        ' Reading control.Handle creates the window handle if there is none yet, so the message
        ' has a real target.
        Dim m As Message = Message.Create(control.Handle, kind, New IntPtr(key), IntPtr.Zero)
        ' Only key-down messages are offered to PreProcessMessage. True means the form or grid
        ' took the key, for example an Enter that ends the edit, so the control's own WndProc must
        ' not see it again.
        If kind = &H100 AndAlso control.PreProcessMessage(m) Then Return
        ' WndProc is protected, so it is invoked through reflection on Control.
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, New Object() {m})
        ' Pumping messages lets the work the message started run, such as the autocomplete list
        ' updating, before the next key arrives.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub BordersPricesTheFrameAndDrawsIt()
        Dim spread As FpSpread = Member(Of FpSpread)(Open(Of Borders)("menuItem4"), "fpSpread1")
        Dim sheet As SheetView = spread.ActiveSheet
        ' Picking item 1 in the combo at row 0, column 1 sets the price in row 4 to 29.98, and row
        ' 6 gives that price with 15% added.
        Pick(spread, 0, 1, 1)
        Assert.Equal(29.98D, sheet.Cells(4, 1).Value)
        ' The precision argument rounds both doubles to 6 decimals, so the binary error in 29.98 ×
        ' 1.15 = 34.477 cannot fail the check.
        Assert.Equal(29.98 * 1.15, CDbl(sheet.Cells(6, 1).Value), 6)
        ClickCell(spread, 1, 1)
        CType(spread.EditingControl, FpColorPicker).Color = Color.Red
        Dim picture As Rectangle = spread.GetCellRectangle(0, 0, 3, 2)
        ' Only the cell's outer pixel takes the picked colour: one pixel in from the left is red,
        ' while ten pixels in stays white. The frame is thin and the inside is left unpainted.
        Assert.Equal(Color.Red.ToArgb(), Pixel(spread, picture.X + 1, picture.Y + picture.Height \ 2).ToArgb())
        Assert.Equal(Color.White.ToArgb(), Pixel(spread, picture.X + 10, picture.Y + picture.Height \ 2).ToArgb())
        ClickCell(spread, 2, 0)
        ' A click on row 2, column 0 sets the price back to 19.99.
        Assert.Equal(19.99D, sheet.Cells(4, 1).Value)
    End Sub

    <Fact>
    Public Sub NotesSwitchBetweenPopupAndStickyAndStickyOnesMayBeEdited()
        Dim demo As notes = Open(Of notes)("MenuItem33")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        Dim cell As Rectangle = spread.GetCellRectangle(0, 0, 1, 1)
        ' The popup note shows when the mouse rests on its cell.
        Dim shown As String = Nothing
        ' The handler records the tip text only when the grid really shows a tip; otherwise shown
        ' stays Nothing and the loop keeps waiting.
        AddHandler spread.TextTipFetch, Sub(s, e) shown = If(e.ShowTip, e.TipText, Nothing)
        Raise(spread, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, cell.X + 5, cell.Y + 5, 0))
        ' The tip appears only after the mouse rests for a while, so messages are pumped for up to
        ' three seconds until the handler has fired.
        Dim until As Date = Date.Now.AddSeconds(3)
        While shown Is Nothing AndAlso Date.Now < until
            Application.DoEvents()
        End While
        Assert.Equal(spread.ActiveSheet.Cells(1, 1).Note, shown)
        ' Twenty pixels right of the cell, near its top, is where a sticky note is drawn. In popup
        ' mode that spot must not be light yellow.
        Assert.NotEqual(Color.LightYellow.ToArgb(), Pixel(spread, cell.Right + 20, cell.Top + 4).ToArgb())
        Member(Of RadioButton)(demo, "rbSticky").Checked = True
        Assert.True(Member(Of CheckBox)(demo, "ckAllowEditing").Enabled)
        Assert.Equal(Color.LightYellow.ToArgb(), Pixel(spread, cell.Right + 20, cell.Top + 4).ToArgb())
        Member(Of CheckBox)(demo, "ckAllowEditing").Checked = True
        ' Double-clicking the drawn note opens a single TextBox editor on the grid, which Single
        ' also checks.
        Raise(spread, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, cell.Right + 20, cell.Top + 4, 0))
        Dim note As TextBox = spread.Controls.OfType(Of TextBox)().Single()
        note.Text = "Checked."
        ' Enter in the note editor commits its text to the cell's Note.
        Raise(note, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("Checked.", spread.ActiveSheet.Cells(1, 1).Note)
        Member(Of RadioButton)(demo, "rbPopup").Checked = True
        ' Editing can only be allowed for sticky notes, so going back to popup disables the check
        ' box.
        Assert.False(Member(Of CheckBox)(demo, "ckAllowEditing").Enabled)
    End Sub

    <Fact>
    Public Sub CellTypesCopyComboValuesJumpByLinksAndCheckPatterns()
        Dim demo As celltypes = Open(Of celltypes)("menuItem5")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "fpSpread1")
        spread.ActiveSheetIndex = 4
        ' On sheet 4, picking item 2 of the combo in row 3, column 1 copies its value GA into
        ' column 2.
        Pick(spread, 3, 1, 2)
        Assert.Equal("GA", spread.ActiveSheet.Cells(3, 2).Value)
        spread.ActiveSheetIndex = 8
        ClickCell(spread, 1, 3)
        ' Clicking the link at row 1, column 3 on sheet 8 moves the active row to 5 on the same
        ' sheet.
        Assert.Equal(5, spread.ActiveSheet.ActiveRowIndex)
        ClickCell(spread, 5, 1)
        ' The link at row 5, column 1 jumps to another sheet, the first one.
        Assert.Equal(0, spread.ActiveSheetIndex)
        spread.ActiveSheetIndex = 16
        Type(spread, 2, 1, "not an address")
        ' On sheet 16, text that does not match the pattern in row 1 is refused, so row 2 stays
        ' Nothing.
        Assert.Null(spread.ActiveSheet.Cells(2, 1).Value)
        Type(spread, 1, 1, "^\d+$")
        Type(spread, 2, 1, "2007")
        ' After the pattern ^\d+$ (digits only) is typed into row 1, the digits 2007 are accepted
        ' in row 2.
        Assert.Equal("2007", spread.ActiveSheet.Cells(2, 1).Value)
    End Sub

    <Fact>
    Public Sub CellTypesAnimateTheProgressMirrorTheSliderAndGroupTheCustomers()
        Dim spread As FpSpread = Member(Of FpSpread)(Open(Of celltypes)("menuItem5"), "fpSpread1")
        spread.ActiveSheetIndex = 15
        Dim bar As Object = spread.ActiveSheet.Cells(1, 3).Value
        Dim start As DateTime = DateTime.Now
        ' The progress value moves on a timer, so messages are pumped for up to three seconds
        ' until it differs from the first reading.
        While Object.Equals(spread.ActiveSheet.Cells(1, 3).Value, bar) AndAlso DateTime.Now - start < TimeSpan.FromSeconds(3)
            Application.DoEvents()
        End While
        ' Each step of the animation adds 5, so the first change gives the old value plus 5.
        Assert.Equal(CInt(bar) + 5, CInt(spread.ActiveSheet.Cells(1, 3).Value))
        spread.ActiveSheetIndex = 18
        ClickCell(spread, 1, 1)
        CType(spread.EditingControl, FarPoint.Win.FpSlider).Value = 7
        ' On sheet 18, moving the slider in column 1 to 7 writes 7 into column 0 of the same row.
        Assert.Equal(7, spread.ActiveSheet.Cells(1, 0).Value)
        spread.ActiveSheetIndex = 11
        ClickCell(spread, 0, 1)
        ClickCell(spread, 1, 1)
        ' The second click opens a GeneralEditor, and its SubEditor is a drop-down grid. That
        ' grid's data model must be a GroupDataModel, meaning the customers are grouped.
        Dim list As FpSpread = CType(spread.Controls.OfType(Of GeneralEditor)().Single().SubEditor, FpSpread)
        Assert.IsType(Of GroupDataModel)(list.Sheets(0).Models.Data)
    End Sub

    <Fact>
    Public Sub TheCursorDemoSetsTheGridsCursor()
        Dim demo As Form = Open(Of Form)("MenuItem27")
        Member(Of ComboBox)(demo, "comboBox1").SelectedItem = "Hand"
        Assert.Equal(Cursors.Hand, Member(Of FpSpread)(demo, "FpSpread1").Cursor)
    End Sub

    <Fact>
    Public Sub DataBindingShowsTheCustomers()
        Dim sheet As SheetView = Member(Of FpSpread)(Open(Of databinding)("menuItem6"), "fpSpread1").ActiveSheet
        Assert.Equal("ALPHA", sheet.Cells(0, 0).Text)
        Assert.Equal("CompanyName", sheet.ColumnHeader.Cells(0, 1).Text)
        ' The Customers table has at least 25 rows, and the bound sheet must show all of them.
        Assert.True(sheet.RowCount >= 25)
    End Sub

    <Fact>
    Public Sub DragDropCopiesTheSelectedBlockWhereItIsDropped()
        Dim demo As dragDrop = Open(Of dragDrop)("MenuItem28")
        Dim source As FpSpread = Member(Of FpSpread)(demo, "FpSpread1"), target As FpSpread = Member(Of FpSpread)(demo, "FpSpread2")
        Raise(source, "OnMouseDown", At(source, 1, 0))
        Raise(source, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, At(source, 2, 1).X, At(source, 2, 1).Y, 0))
        ' A drag from row 1, column 0 to row 2, column 1 selects a 2 by 2 block. The demo reports
        ' the block's start and size in its two text boxes.
        Raise(source, "OnMouseUp", At(source, 2, 1))
        Assert.Equal("Row[1] ,Col[0]", Member(Of TextBox)(demo, "TextBox1").Text)
        Assert.Equal("RowCount[2] ,ColumnCount[2]", Member(Of TextBox)(demo, "TextBox2").Text)
        ' The drop data is the same block as text from GetClip, which is what a real drag would
        ' carry.
        Dim data As New DataObject(DataFormats.Text, source.ActiveSheet.GetClip(1, 0, 2, 2))
        ' DragEventArgs takes screen coordinates, so the target cell's point is converted with
        ' PointToScreen.
        Dim over As Point = target.PointToScreen(At(target, 3, 2).Location)
        Raise(target, "OnDragOver", New DragEventArgs(data, 0, over.X, over.Y, DragDropEffects.Move, DragDropEffects.Move))
        Raise(target, "OnDragDrop", New DragEventArgs(data, 0, over.X, over.Y, DragDropEffects.Move, DragDropEffects.Move))
        Assert.Equal("Bolt Supplies", target.ActiveSheet.Cells(3, 2).Text)
        ' The block's top-left lands on row 3, column 2, so its bottom-right value ends up one row
        ' and one column further, at (4, 3).
        Assert.Equal("Eva Fox", target.ActiveSheet.Cells(4, 3).Text)
    End Sub

    <Fact>
    Public Sub DragFillRepeatsTheCellDownTheColumn()
        Dim demo As dragFill = Open(Of dragFill)("MenuItem29")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        ClickCell(spread, 1, 1)
        Dim corner As Rectangle = spread.GetCellRectangle(0, 0, 1, 1)
        ' Pressing at the bottom-right corner of the active cell grabs its fill handle. Releasing
        ' over row 4 fills rows 2 to 4 with the cell's text.
        Raise(spread, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, corner.Right, corner.Bottom, 0))
        Raise(spread, "OnMouseUp", At(spread, 4, 1))
        Assert.Equal("拖拽-填充 数据", spread.ActiveSheet.Cells(4, 1).Text)
        Member(Of CheckBox)(demo, "ckAllowFill").Checked = False
        Raise(spread, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, corner.Right, corner.Bottom, 0))
        Raise(spread, "OnMouseUp", At(spread, 6, 1))
        ' Once fill is turned off, the same drag leaves row 6 empty.
        Assert.Equal("", spread.ActiveSheet.Cells(6, 1).Text)
    End Sub

    <Fact>
    Public Sub FilteringHidesOrColoursTheRowsLeftOutAndResets()
        Dim demo As Filtering = Open(Of Filtering)("menuItem24")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "fpSpread1")
        Dim sheet As SheetView = spread.ActiveSheet
        ' The rows whose column 2 reads Owner are counted before filtering, because the filter
        ' should leave exactly these rows in.
        Dim owners As Integer = Enumerable.Range(0, sheet.RowCount).Count(Function(r) sheet.Cells(r, 2).Text = "Owner")
        ' Heading places the press 5 pixels above row 0, in the column header, and 8 pixels in
        ' from the right edge, where the filter drop-down button sits.
        Raise(spread, "OnMouseDown", Heading(spread, 2, 8))
        ' The filter list opens in a borderless form. The list wanted is the one offering Owner.
        Dim list As ListBox = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.FormBorderStyle = FormBorderStyle.None).SelectMany(Function(f) f.Controls.OfType(Of ListBox)()).Single(Function(l) l.Items.Contains("Owner"))
        list.SelectedItem = "Owner"
        Raise(list, "OnClick", EventArgs.Empty)
        Assert.Equal(sheet.RowCount - owners, sheet.RowFilter.GetFilteredOutRowList().Count)
        ' Rows that are filtered out are hidden, so row 1, which is not an Owner row, has a height
        ' of 0.
        Assert.Equal(0, spread.GetCellRectangle(0, 0, 1, 0).Height)
        Member(Of CheckBox)(demo, "checkBox1").Checked = True
        Assert.IsType(Of StyleRowFilter)(sheet.RowFilter)
        Assert.Equal("Owner", sheet.RowFilter.GetColumnFilterBy(2))
        Dim kept As Rectangle = spread.GetCellRectangle(0, 0, 0, 0), left As Rectangle = spread.GetCellRectangle(0, 0, 1, 0)
        Assert.Equal(Color.PaleGoldenrod.ToArgb(), Pixel(spread, kept.X + 3, kept.Y + 3).ToArgb())
        ' With the check box set, a StyleRowFilter keeps every row but colours it instead. Row 0,
        ' which is kept, is pale goldenrod, and row 1, which is left out, is light steel blue.
        Assert.Equal(Color.LightSteelBlue.ToArgb(), Pixel(spread, left.X + 3, left.Y + 3).ToArgb())
        Member(Of Button)(demo, "button2").PerformClick()
        ' button2 clears the filter, so no row is filtered out any more.
        Assert.Empty(sheet.RowFilter.GetFilteredOutRowList())
    End Sub

    <Fact>
    Public Sub AdvancedFilteringListsTheEntriesAndTheRowsFilteredOut()
        Dim demo As filterAdvanced = Open(Of filterAdvanced)("MenuItem30")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "FpSpread1")
        Member(Of ComboBox)(demo, "cbColumn").SelectedIndex = 0
        Member(Of ComboBox)(demo, "cbFilter").SelectedItem = "SortAlphabetically"
        Member(Of CheckBox)(demo, "ckCustomFilter").Checked = True
        ' Answering closes the message box that Apply opens and returns its caption, so the run
        ' does not block on it.
        Assert.Equal({"Filter Applied"}, Answering(Sub() Member(Of Button)(demo, "btnApply").PerformClick()))
        Dim entries As List(Of String) = Member(Of ListBox)(demo, "lbFilterList").Items.Cast(Of String)().ToList()
        Assert.Equal("(All)", entries(0))
        Assert.Equal("Alpha Trading", entries(1))
        ' The custom filter adds its own entry, Begins With 'D', to the list after (All) and the
        ' sorted names.
        Assert.Contains("Begins With 'D'", entries)
        Raise(spread, "OnMouseDown", Heading(spread, 0, 8))
        Dim list As ListBox = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.FormBorderStyle = FormBorderStyle.None).SelectMany(Function(f) f.Controls.OfType(Of ListBox)()).Single(Function(l) l.Items.Contains("Begins With 'D'"))
        list.SelectedItem = "Begins With 'D'"
        Raise(list, "OnClick", EventArgs.Empty)
        Assert.Equal(spread.ActiveSheet.RowCount - 1, Member(Of ListBox)(demo, "lbFilteredOut").Items.Count)
        ' Only one row begins with D, and row 3 is that row, so lbFilteredOut lists every other
        ' row and not row 3.
        Assert.DoesNotContain(3, Member(Of ListBox)(demo, "lbFilteredOut").Items.Cast(Of Integer)())
    End Sub

    <Fact>
    Public Sub FontsAndColorsPaintTheCellsInTheirColours()
        Dim spread As FpSpread = Member(Of FpSpread)(Open(Of fontsandcolors)("menuItem7"), "fpSpread1")
        Dim cell As Rectangle = spread.GetCellRectangle(0, 0, 3, 3)
        Assert.Equal(Color.Purple.ToArgb(), Pixel(spread, cell.X + 2, cell.Y + 2).ToArgb())
        ' The expected size comes from a new Font built the same way, so both sizes are in the
        ' same unit before they are compared.
        Assert.Equal(New Font("宋体", 18, FontStyle.Bold).Size, spread.ActiveSheet.Cells(3, 3).Font.Size)
    End Sub

    <Fact>
    Public Sub FormulasTotalTheReceivablesAgainWhenAnAmountChanges()
        Dim spread As FpSpread = Member(Of FpSpread)(Open(Of formulas)("menuItem8"), "fpSpread1")
        Dim sheet As SheetView = spread.ActiveSheet
        ' Row 4 totals the four amounts above it: 503.2 + 1648.5 + 395.2 + 542.5 = 3089.4.
        Assert.Equal(503.2 + 1648.5 + 395.2 + 542.5, CDbl(sheet.Cells(4, 2).Value), 6)
        Type(spread, 0, 3, "600")
        Assert.Equal(600.0, CDbl(sheet.Cells(0, 2).Value), 6)
        ' Typing 600 into column 3 of row 0 turns its amount in column 2 into 600, and the total
        ' is recalculated to 3186.2.
        Assert.Equal(600 + 1648.5 + 395.2 + 542.5, CDbl(sheet.Cells(4, 2).Value), 6)
    End Sub

    <Fact>
    Public Sub TheFormulaBarShowsAndSetsTheActiveCellsFormula()
        Dim demo As FormulaBar = Open(Of FormulaBar)("menuItem25")
        Dim spread As FpSpread = Member(Of FpSpread)(demo, "fpSpread1")
        Dim bar As FormulaTextBox = Member(Of FormulaTextBox)(demo, "formulaTextBox1")
        ClickCell(spread, 9, 4)
        Assert.Equal("=SUM(Sheet1!E1,Sheet2!E10)", bar.Text)
        ' The cell's formula adds E1 of Sheet1 and E10 of Sheet2, here 45 and 36, which gives 81.
        Assert.Equal(45.0 + 36, CDbl(spread.ActiveSheet.Cells(9, 4).Value), 6)
        ClickCell(spread, 2, 3)
        bar.Text = "=A3+B3"
        Raise(bar, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("A3+B3", spread.ActiveSheet.Cells(2, 3).Formula)
        ' Enter in the formula bar stores the formula on the active cell without its leading
        ' equals sign. A3+B3 then evaluates to 2.
        Assert.Equal(2.0, CDbl(spread.ActiveSheet.Cells(2, 3).Value), 6)
    End Sub
End Class
