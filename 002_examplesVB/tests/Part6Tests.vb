Imports System.IO
Imports FarPoint.Win.Spread
Imports examplesVB

''' <summary>The samples of the S–Z menu from ScrollBarPolicy to TextSelection.</summary>
Public Class Part6Tests
    Inherits Driver

    ''' <summary>
    ''' Returns the grid's one child scroll bar of type T. Single throws if there is none or more
    ''' than one, so each caller relies on the grid holding exactly one horizontal and one vertical
    ''' bar.
    ''' </summary>
    Private Shared Function Bar(Of T As ScrollBar)(ByVal grid As FpSpread) As T
        Return grid.Controls.OfType(Of T)().Single()
    End Function

    ''' <summary>
    ''' Hands Raise a ThumbTrack ScrollEventArgs for the bar's OnScroll, as a drag in progress would
    ''' send. It does not change the bar's Value.
    ''' </summary>
    Private Shared Sub Drag(ByVal thumb As ScrollBar, ByVal value As Integer)
        Raise(thumb, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbTrack, value))
    End Sub

    <Fact>
    Public Sub ScrollBarPolicyNeverHidesBothBarsAndAsNeededShowsTheOneTheSheetNeeds()
        Dim sample As ScrollBarPolicyForm = Open(Of ScrollBarPolicyForm)("MenuItem84")
        Dim grid As FpSpread = Spread(sample)
        Pick(sample, "Never")
        ' With Never, both bars must be hidden.
        Assert.False(Bar(Of HScrollBar)(grid).Visible)
        Assert.False(Bar(Of VScrollBar)(grid).Visible)
        ' With AsNeeded, only the horizontal bar is expected. The sample's sheet must therefore be
        ' wider than the grid but not taller.
        Pick(sample, "AsNeeded")
        Assert.True(Bar(Of HScrollBar)(grid).Visible)
        Assert.False(Bar(Of VScrollBar)(grid).Visible)
    End Sub

    <Fact>
    Public Sub ScrollBarTrackPolicyHorizontalKeepsTheTopRowWhileTheVerticalThumbIsDragged()
        Dim sample As SBTPForm = Open(Of SBTPForm)("MenuItem85")
        Pick(sample, "Horizontal")
        Assert.Equal("ScrollBarTrackPolicy = Horizontal", Member(Of Label)(sample, "Label1").Text)
        Dim grid As FpSpread = Spread(sample)
        Dim rows As VScrollBar = Bar(Of VScrollBar)(grid)
        Dim moved As New List(Of Integer)
        ' Records every NewTop the grid reports. An empty list means the top row has not moved.
        AddHandler grid.TopChange, Sub(sender, e) moved.Add(e.NewTop)
        ' The bar counts as held by the mouse while the thumb-track event and the Value change
        ' below are sent.
        rows.Capture = True
        Drag(rows, 100)
        rows.Value = 100
        ' DoEvents runs any queued messages before the check that the top row stayed put.
        Application.DoEvents()
        Assert.Empty(moved)
        rows.Capture = False
        ' Capture is released and EndScroll is sent to finish the drag. After that, the grid must
        ' have scrolled at least once.
        Raise(rows, "OnScroll", New ScrollEventArgs(ScrollEventType.EndScroll, 100))
        Assert.NotEmpty(moved)
    End Sub

    <Fact>
    Public Sub ScrollTipHorizontalShowsATipOnlyBesideTheHorizontalBar()
        Dim sample As ScrollTipForm = Open(Of ScrollTipForm)("MenuItem86")
        Pick(sample, "Horizontal")
        Dim grid As FpSpread = Spread(sample)
        ' The tip is taken to be the grid's only Label child. Single fails if there are none or
        ' several.
        Dim tip As Label = grid.Controls.OfType(Of Label)().Single()
        ' A vertical drag must leave the tip hidden. A horizontal drag to the same value must show
        ' it.
        Drag(Bar(Of VScrollBar)(grid), 40)
        Assert.False(tip.Visible)
        Drag(Bar(Of HScrollBar)(grid), 40)
        Assert.True(tip.Visible)
    End Sub

    <Fact>
    Public Sub SelectionBlockOptionsDecideWhichHeaderClicksSelect()
        Dim sample As SelBlockOptsForm = Open(Of SelBlockOptsForm)("MenuItem87")
        Dim grid As FpSpread = Spread(sample)
        ' Only the X of cell (0, 2) in viewport (0, 0) is used. The Y of 5 aims at the header band
        ' at the top of the grid.
        Dim heading As Rectangle = grid.GetCellRectangle(0, 0, 0, 2)
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, heading.X + 5, 5, 0)
        ' With Rows chosen, a click on a column heading must select nothing.
        Pick(sample, "Rows")
        Raise(grid, "OnMouseDown", click)
        Raise(grid, "OnMouseUp", click)
        Assert.Equal(0, grid.ActiveSheet.SelectionCount)
        ' With Columns chosen, the same click must select column 2.
        Pick(sample, "Columns")
        Raise(grid, "OnMouseDown", click)
        Raise(grid, "OnMouseUp", click)
        Assert.Equal(2, grid.ActiveSheet.GetSelection(0).Column)
        Pick(sample, "Sheet")
        ' The point (3, 5) is the top-left corner above the row headers. Under Sheet, a click
        ' there must select every row.
        Dim corner As New MouseEventArgs(MouseButtons.Left, 1, 3, 5, 0)
        Raise(grid, "OnMouseDown", corner)
        Raise(grid, "OnMouseUp", corner)
        Assert.Equal(grid.ActiveSheet.RowCount, grid.ActiveSheet.GetSelection(0).RowCount)
    End Sub

    <Fact>
    Public Sub SelectionStylesNoneLeavesTheSelectedCellsUnpainted()
        Dim sample As SelectionStylesForm = Open(Of SelectionStylesForm)("MenuItem88")
        Dim grid As FpSpread = Spread(sample)
        Pick(sample, "恢复")
        Pick(sample, "SelectionColors")
        ' The colour painted at cell (2, 2) under SelectionColors is the baseline. None must paint
        ' it differently, so that cell has to lie in the sample's selection.
        Dim colored As Color = CellColor(grid, 2, 2)
        Pick(sample, "None")
        Assert.Equal("SelectionStyle = None", Member(Of Label)(sample, "Label1").Text)
        ' The colours are compared by ToArgb because Color equality also compares names. A named
        ' colour and an ARGB colour of the same value would otherwise differ.
        Assert.NotEqual(colored.ToArgb(), CellColor(grid, 2, 2).ToArgb())
    End Sub

    <Fact>
    Public Sub ActionKeysPutTheDateInPickItFromTheCalendarAndClearIt()
        Dim sample As SetActionKeyForm = Open(Of SetActionKeyForm)("MenuItem89")
        Dim grid As FpSpread = Spread(sample)
        ' The key presses happen in edit mode.
        grid.EditMode = True
        PressKey(grid, Keys.D)
        ' D must put today's date into cell (0, 0). Only the date part is compared, so the time of
        ' day does not matter.
        Assert.Equal(Date.Today, CDate(grid.ActiveSheet.Cells(0, 0).Value).Date)
        PressKey(grid, Keys.P)
        ' The calendar is searched two levels deep: each open form's controls, then their
        ' children. Single requires exactly one MonthCalendar there.
        Dim calendar As MonthCalendar = Application.OpenForms.Cast(Of Form)().SelectMany(Function(f) f.Controls.Cast(Of Control)()).SelectMany(Function(p) p.Controls.OfType(Of MonthCalendar)()).Single()
        Dim day As New Date(2026, 12, 20)
        ' Selecting a day on the calendar must write that day into the cell.
        Raise(calendar, "OnDateSelected", New DateRangeEventArgs(day, day))
        Assert.Equal(day, CDate(grid.ActiveSheet.Cells(0, 0).Value).Date)
        ' Edit mode is set again before C, which must leave the cell at Nothing.
        grid.EditMode = True
        PressKey(grid, Keys.C)
        Assert.Null(grid.ActiveSheet.Cells(0, 0).Value)
    End Sub

    <Fact>
    Public Sub SheetAxisPropertyPageBreakIsSetOnTheColumnMarked()
        Dim sample As SheetAxisPropertyForm = Open(Of SheetAxisPropertyForm)("MenuItem90")
        Pick(sample, "PageBreak")
        Assert.Equal({"True"}, List(sample))
    End Sub

    <Fact>
    Public Sub SheetSkinSerializeThenDeserializeAndApplyToEverySheet()
        ' The skin file is removed first, so that Serialize has to write it during this run before
        ' Deserialize reads it.
        File.Delete("../bin/myskin.xml")
        Dim sample As SheetSkinForm = Open(Of SheetSkinForm)("MenuItem91")
        Pick(sample, "Serialize")
        Pick(sample, "Deserialize")
        ' Only the last entry of the list is checked.
        Assert.Equal("True", List(sample).Last())
        Dim grid As FpSpread = Spread(sample)
        ' With two sheets, the collection overload must style more than the active sheet. Every
        ' sheet must end with a BlanchedAlmond gray area.
        grid.Sheets.Count = 2
        Pick(sample, "Apply(ICollection)")
        Assert.All(grid.Sheets.Cast(Of SheetView)(), Sub(sheet) Assert.Equal(Color.BlanchedAlmond, sheet.GrayAreaBackColor))
    End Sub

    <Fact>
    Public Sub SheetStylePropertyBackColorIsSetOnTheNewDefaultStyle()
        Dim sample As SheetStylePropertyForm = Open(Of SheetStylePropertyForm)("MenuItem92")
        Pick(sample, "BackColor")
        Assert.Equal({"True"}, List(sample))
        Assert.Equal(Color.LightBlue, Spread(sample).ActiveSheet.DefaultStyle.BackColor)
    End Sub

    <Fact>
    Public Sub SheetViewCollectionLogsTheChangingAndChangedOfAnAdd()
        Dim sample As SVCForm = Open(Of SVCForm)("MenuItem94")
        Pick(sample, "Changing")
        ' Distinct collapses repeats. The log may hold several Changing/Changed pairs, but the
        ' first-seen order must be Changing, then Changed.
        Assert.Equal({"Collection Changing", "Collection Changed"}, List(sample).Distinct())
        ' The sheet at index 3 must be the one named Added.
        Assert.Equal("Added", Spread(sample).Sheets(3).SheetName)
    End Sub

    <Fact>
    Public Sub SliderClickedAtItsEndsTakesTheMinimumAndMaximumSet()
        Dim sample As SliderCellForm = Open(Of SliderCellForm)("MenuItem95")
        Pick(sample, "Maximum/Minimum")
        Dim grid As FpSpread = Spread(sample)
        Dim cell As Rectangle = grid.GetCellRectangle(0, 0, 0, 0)
        ' The press lands one pixel inside the cell's left edge, at mid height. This starts the
        ' slider editor at its low end, which must read 1.
        Raise(grid, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, cell.X + 1, cell.Y + cell.Height \ 2, 0))
        Assert.Equal(1, CType(grid.EditingControl, TrackBar).Value)
        ' Edit mode is left before the second press. That press lands one pixel inside the right
        ' edge and must give the maximum, 10.
        grid.EditMode = False
        Raise(grid, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, cell.Right - 1, cell.Y + cell.Height \ 2, 0))
        Assert.Equal(10, CType(grid.EditingControl, TrackBar).Value)
    End Sub

    <Fact>
    Public Sub SplitBoxPolicyNeverIsSetForRowsAndColumns()
        Dim sample As SBAPForm = Open(Of SBAPForm)("MenuItem96")
        Pick(sample, "Never")
        Assert.Equal(SplitBoxPolicy.Never, Spread(sample).ColumnSplitBoxPolicy)
        Assert.Equal(SplitBoxPolicy.Never, Spread(sample).RowSplitBoxPolicy)
    End Sub

    <Fact>
    Public Sub SpreadViewGetCellFromPixelLogsTheRowUnderTheMouse()
        Dim sample As SpreadViewForm = Open(Of SpreadViewForm)("MenuItem97")
        Dim grid As FpSpread = Spread(sample)
        ' Before GetCellFromPixel is picked, moving the mouse logs nothing.
        Raise(grid, "OnMouseMove", At(grid, 3, 1))
        Assert.Empty(List(sample))
        Pick(sample, "GetCellFromPixel")
        Raise(grid, "OnMouseMove", At(grid, 3, 1))
        ' After the pick, hovering at the point At gives for (3, 1) must log the row, 3.
        Assert.Equal({"3"}, List(sample))
    End Sub

    <Fact>
    Public Sub SpreadViewParentNeedsTheBindingFirst()
        Dim sample As SpreadViewForm = Open(Of SpreadViewForm)("MenuItem97")
        ' Without the binding, Parent must produce exactly one entry in the list Answering
        ' returns. After Bind Spread, Parent logs one entry instead.
        Assert.Single(Answering(Sub() Pick(sample, "Parent")))
        Pick(sample, "Bind Spread")
        Pick(sample, "Parent")
        Assert.Single(List(sample))
    End Sub

    <Fact>
    Public Sub TabStripAsNeededShowsTabsOnlyForMoreThanOneSheet()
        Dim sample As TabStripPolicyForm = Open(Of TabStripPolicyForm)("MenuItem98")
        Dim grid As FpSpread = Spread(sample)
        Pick(sample, "AsNeeded")
        Pick(sample, "1")
        ' HasTabs is read as a non-public member. With AsNeeded, one sheet shows no tabs and three
        ' sheets do. Never hides them even with three sheets.
        Assert.False(Member(Of Boolean)(grid, "HasTabs"))
        Pick(sample, "3")
        Assert.True(Member(Of Boolean)(grid, "HasTabs"))
        Pick(sample, "Never")
        Assert.False(Member(Of Boolean)(grid, "HasTabs"))
    End Sub

    <Fact>
    Public Sub TextCellShowsEachKeyPressedOnTheGrid()
        Dim sample As TextCellForm = Open(Of TextCellForm)("MenuItem99")
        Dim grid As FpSpread = Spread(sample)
        Dim shown As List(Of String) = Answering(Sub() Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.A)))
        ' One key-down must produce exactly one message that starts with "Key|".
        Assert.StartsWith("Key|", shown.Single())
    End Sub

    <Fact>
    Public Sub TextSelectionCtrlSelectsTheCardNumberInTheEditor()
        Dim sample As TextSelectionForm = Open(Of TextSelectionForm)("MenuItem100")
        Dim grid As FpSpread = Spread(sample)
        grid.EditMode = True
        Dim box As TextBox = CType(grid.EditingControl, TextBox)
        ' The key data combines the Control key code with the Control modifier flag, as a real
        ' Ctrl press arrives. The editor must then have the whole card number selected.
        Raise(box, "OnKeyDown", New KeyEventArgs(Keys.ControlKey Or Keys.Control))
        Assert.Equal("1234567843218765", box.SelectedText)
    End Sub
End Class
