Imports System.Reflection
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports examplesVB

''' <summary>The samples of the E–I menu from EditBaseCellType to IDataSourceSupport.</summary>
Public Class Part3Tests
    Inherits Driver

    ''' <summary>
    ''' Drag presses the left button at from, moves to to with the button held, and releases it
    ''' there, raising each mouse handler on the control by name in the order a real drag sends
    ''' them.
    ''' </summary>
    Private Shared Sub Drag(ByVal grid As FpSpread, ByVal from As Point, ByVal [to] As Point)
        Raise(grid, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, from.X, from.Y, 0))
        Raise(grid, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, [to].X, [to].Y, 0))
        Raise(grid, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, [to].X, [to].Y, 0))
        ' DoEvents lets the form process whatever the drag posted before the caller checks the
        ' outcome.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' symlink and unlink come from the C library, where each returns 0 on success and -1 on
    ''' failure; this test ignores both results.
    ''' </summary>
    <Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Private Shared Function symlink(ByVal target As String, ByVal linkPath As String) As Integer
    End Function

    <Runtime.InteropServices.DllImport("libc", SetLastError:=True)>
    Private Shared Function unlink(ByVal linkPath As String) As Integer
    End Function

    ''' <summary>
    ''' EditBaseForm reads StartupPath & "\Trffc14.ico": Image.FromFile checks the name through
    ''' MONO_IOMAP, then hands it to libgdiplus as written. The test host's folder is given the icon
    ''' under both names for the test, as the build and ./start --settings give the program's own.
    ''' </summary>
    <Fact>
    Public Sub EditBaseCellTypeGivesA1ItsSubEditorAndBackground()
        ' Two link paths are built: icon joins StartupPath and the name with a backslash, as the
        ' form spells it, while found uses the platform separator through Path.Combine.
        Dim icon As String = Application.StartupPath & "\Trffc14.ico", found As String = IO.Path.Combine(Application.StartupPath, "Trffc14.ico")
        ' Both links point at the same icon under ../bin, resolved to a full path so that the link
        ' does not depend on where it sits.
        symlink(IO.Path.GetFullPath("../bin/trffc14.ico"), icon)
        symlink(IO.Path.GetFullPath("../bin/trffc14.ico"), found)
        Try
            Dim sample As Form = Open(Of Form)("MenuItem34")
            Pick(sample, "SubEditor")
            Dim cellType As EditBaseCellType = CType(Spread(sample).ActiveSheet.Cells(0, 0).CellType, EditBaseCellType)
            ' The sub-editor is identified by its short type name, "se".
            Assert.Equal("se", cellType.SubEditor.GetType().Name)
            Assert.NotNull(cellType.BackgroundImage)
        Finally
            ' The links are removed in Finally, so they go away even when opening the sample or an
            ' assertion fails.
            unlink(icon)
            unlink(found)
        End Try
    End Sub

    <Fact>
    Public Sub EditEnterActionDownMovesTheActiveCellOnEnterWhileEditing()
        Dim sample As EditEnterActionForm = Open(Of EditEnterActionForm)("MenuItem35")
        ' The menu item is named after the enumeration value it sets, 2 - Down.
        Pick(sample, "2 - Down")
        Dim grid As FpSpread = Spread(sample)
        Type(grid, 1, 1, "typed")
        Assert.Equal("typed", grid.ActiveSheet.Cells(1, 1).Text)
        ' After typing into row 1 the active row is 2, one row down.
        Assert.Equal(2, grid.ActiveSheet.ActiveRowIndex)
    End Sub

    <Fact>
    Public Sub EnumerationsLogTheDataModelsEventTypes()
        Dim sample As Form = Open(Of Form)("MenuItem36")
        ' Each menu item is clicked directly, and the list is expected to hold one event type per
        ' click, in the order of the clicks.
        For Each item As String In {"MenuItem27", "MenuItem28", "MenuItem31"}
            Member(Of MenuItem)(sample, item).PerformClick()
        Next
        Assert.Equal({"CellsUpdated", "RowsAdded", "ColumnsRemoved"}, List(sample))
    End Sub

    <Fact>
    Public Sub FpSpreadActiveSheetIndexShowsTheSecondSheet()
        Dim sample As FpSpreadForm = Open(Of FpSpreadForm)("MenuItem37")
        Pick(sample, "ActiveSheetIndex")
        Assert.Equal(1, Spread(sample).ActiveSheetIndex)
        ' Setting the index to 1 shows the second sheet, and the list holds a single line that
        ' echoes the index.
        Assert.Equal("ActiveSheetIndex = 1", List(sample).Single())
    End Sub

    <Fact>
    Public Sub FpSpreadEventsLogWhatTheUserDoes()
        Dim sample As Form = Open(Of Form)("MenuItem38")
        Dim grid As FpSpread = Spread(sample)
        Pick(sample, "CellClick")
        ' Clicking cell (2, 1) moves the active cell there, so both CellClick and EnterCell are
        ' expected in the log.
        ClickCell(grid, 2, 1)
        Assert.Contains("CellClick 事件!!", List(sample))
        Assert.Contains("EnterCell 事件!!", List(sample))
        Pick(sample, "ColumnWidthChanged")
        ' GetCellRectangle(0, 0, 0, 1) is the first cell of column 1; its right edge, 5 pixels
        ' above its top, is the header boundary between columns 1 and 2, so dragging it 40 pixels
        ' to the right widens column 1 by 40.
        Dim edge As Rectangle = grid.GetCellRectangle(0, 0, 0, 1)
        Drag(grid, New Point(edge.Right, edge.Top - 5), New Point(edge.Right + 40, edge.Top - 5))
        Assert.Contains("ColumnWidthChange 事件!!", List(sample))
        Assert.Equal(edge.Width + 40, grid.ActiveSheet.Columns(1).Width)
        ClickCell(grid, 0, 0)
        ' The active cell is on row 0, so Up has no row to move to, and the log is expected to
        ' hold an Advance entry.
        PressKey(grid, Keys.Up)
        Assert.Contains("Advance 事件!!", List(sample))
        Pick(sample, "TopChange")
        Assert.Equal("The new top is 20", Member(Of Label)(sample, "Label1").Text)
    End Sub

    <Fact>
    Public Sub GeneralIsFormulaValueTellsAFormulaWasTyped()
        Dim sample As Form = Open(Of Form)("MenuItem39")
        ' The pick opens a message box, which is answered with OK before the test starts editing.
        Answering(Sub() Pick(sample, "IsFormulaValue"), "OK")
        Dim grid As FpSpread = Spread(sample)
        ' Cell (1, 2) is edited through the text of the editing control, and clicking (3, 3) ends
        ' the edit so that the typed formula is stored.
        ClickCell(grid, 1, 2)
        grid.EditMode = True
        grid.EditingControl.Text = "=Sum(A1,A2)"
        ClickCell(grid, 3, 3)
        Assert.Equal("True", Member(Of Label)(sample, "Label1").Text)
        ' The stored Formula is the typed text without its leading equals sign.
        Assert.Equal("Sum(A1,A2)", grid.ActiveSheet.Cells(1, 2).Formula)
    End Sub

    <Fact>
    Public Sub GridLineLoweredDrawsItsLineUnderEachCell()
        Dim sample As GridLineForm = Open(Of GridLineForm)("MenuItem40")
        Pick(sample, "Lowered")
        Dim cell As Rectangle = Spread(sample).GetCellRectangle(0, 0, 0, 0)
        ' Bottom - 1 is the last pixel row inside A1, where the lowered line is drawn in red, and
        ' X + 5 keeps clear of the cell's left edge.
        Assert.Equal(Color.Red.ToArgb(), Pixel(Spread(sample), cell.X + 5, cell.Bottom - 1).ToArgb())
        Assert.Equal("Lowered", Member(Of Label)(sample, "Label1").Text)
    End Sub

    <Fact>
    Public Sub HeaderAutoTextNumbersTheColumns()
        Dim sample As HeaderAutoTextForm = Open(Of HeaderAutoTextForm)("MenuItem41")
        Pick(sample, "Numbers")
        Assert.Equal("3", Spread(sample).ActiveSheet.ColumnHeader.Cells(0, 2).Text)
    End Sub

    <Fact>
    Public Sub HorizontalPositionRightBringsColumn20InAtTheRight()
        Dim sample As HPForm = Open(Of HPForm)("MenuItem42")
        Dim grid As FpSpread = Spread(sample)
        Pick(sample, "Right")
        Dim column As Rectangle = grid.GetCellRectangle(0, 0, 0, 20)
        ' After Right, the right edge of column 20 must lie within 2 pixels of the viewport's
        ' right edge.
        Assert.InRange(grid.GetViewportRectangle(0, 0).Right - column.Right, 0, 2)
        Assert.Equal("HorizontalPosition.Right", Member(Of Label)(sample, "Label1").Text)
        ' 恢复 is picked before Center, and the first cell of column 20 then shows its own label.
        Pick(sample, "恢复")
        Pick(sample, "Center")
        Assert.Equal("Column 20", grid.ActiveSheet.Cells(0, 20).Text)
    End Sub

    <Fact>
    Public Sub HyperlinkPutsALinkCellOnA1()
        Dim sample As HyperlinkForm = Open(Of HyperlinkForm)("MenuItem43")
        Pick(sample, "LinkArea")
        Dim link As HyperLinkCellType = CType(Spread(sample).ActiveSheet.Cells(0, 0).CellType, HyperLinkCellType)
        ' LinkArea(0, 7) marks the first seven characters of A1's text as the link.
        Assert.Equal(New LinkArea(0, 7), link.LinkArea)
        Assert.Equal("LinkArea = {Start=0, Length=7}", Member(Of Label)(sample, "Label1").Text)
    End Sub

    <Fact>
    Public Sub CalculationRecalculateShowsTheNewSumOnlyOnYes()
        Dim sample As Form = Open(Of Form)("MenuItem44")
        ' Answering No leaves the sum in A4 at its old value of 30; answering Yes shows the
        ' recalculated 120.
        Answering(Sub() Pick(sample, "Recalculate"), "No")
        Assert.Equal("30", Spread(sample).ActiveSheet.Cells(3, 0).Text)
        Answering(Sub() Pick(sample, "Recalculate"), "Yes")
        Assert.Equal("120", Spread(sample).ActiveSheet.Cells(3, 0).Text)
    End Sub

    <Fact>
    Public Sub ChildModelReportsItsParentWhenARowIsExpanded()
        Dim sample As Form = Open(Of Form)("MenuItem45")
        Pick(sample, "GetChildDataModel")
        Assert.Equal("The number of rows in the child model is 1", Member(Of Label)(sample, "Label1").Text)
        Pick(sample, "ParentRowIndex")
        ' ParentRowIndex logs pairs of a relation name and a parent row index: first PatientRel
        ' with 0, then PatientRel with 1.
        Assert.Equal({"PatientRel", "0", "PatientRel", "1"}, List(sample).Take(4))
    End Sub

    <Fact>
    Public Sub CustomFunctionCubeComputesInItsCell()
        Dim sample As Form = Open(Of Form)("MenuItem46")
        Pick(sample, "AddCustomFunction")
        Assert.Equal("64", Spread(sample).ActiveSheet.Cells(1, 1).Text)
    End Sub

    <Fact>
    Public Sub CustomNameAlphaSumsTheCellsItNames()
        Dim sample As Form = Open(Of Form)("MenuItem47")
        ' The menu item is named after the AddCustomName overload it calls, which takes two String
        ' and two Int32 arguments; the named cells add up to 20 in B2.
        Pick(sample, "AddCustomName(String,String,Int32,Int32)")
        Assert.Equal("20", Spread(sample).ActiveSheet.Cells(1, 1).Text)
    End Sub

    <Fact>
    Public Sub DataSourceSupportNamesTheBoundColumn()
        Dim sample As Form = Open(Of Form)("MenuItem48")
        Pick(sample, "GetDataColumnName")
        Assert.Equal("The name of the column is Letter", Member(Of Label)(sample, "Label1").Text)
    End Sub
End Class
