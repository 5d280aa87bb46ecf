Imports System.Collections.Generic
Imports System.Reflection
Imports FarPoint.Win.Spread
Imports fpWine

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The wine catalogue of Form1 over Common/fpWine.sql, used as a user would: Red Wines, then
''' Cabernet Sauvignon, then USA/California lists Ridge Reserve Cabernet (2001, 45, described)
''' and Hillside Cabernet (2002, 28.5).
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each fact, so each test starts from a freshly shown form,
    ''' which Dispose releases.
    ''' </summary>
    Private ReadOnly form As New Form1()

    Public Sub New()
        form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Function Grid(ByVal name As String) As FpSpread
        ' A grid is fetched by the name of a non-public form property; a wrong name makes
        ' GetProperty return Nothing and the call throw.
        Return CType(GetType(Form1).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), FpSpread)
    End Function

    Private Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {e})
    End Sub

    ''' <summary>
    ''' Both the press and the release use the same arguments at the cell's centre, so the grid sees
    ''' one complete click; the left button is used unless another one is given.
    ''' </summary>
    Private Shared Sub ClickCell(ByVal spread As FpSpread, ByVal row As Integer, ByVal column As Integer, Optional ByVal button As MouseButtons = MouseButtons.Left)
        Dim cell As Rectangle = spread.GetCellRectangle(0, 0, row, column)
        Dim e As New MouseEventArgs(button, 1, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0)
        Raise(spread, "OnMouseDown", e)
        Raise(spread, "OnMouseUp", e)
    End Sub

    ''' <summary>Red Wines, Cabernet Sauvignon, then the region of that country and state.</summary>
    Private Sub PickRegion(ByVal country As String, ByVal state As String)
        ' The first row of each list is clicked in column 1, which picks Red Wines and then
        ' Cabernet Sauvignon.
        ClickCell(Grid("fpMainCategories"), 0, 1)
        ClickCell(Grid("fpSubCategories"), 0, 1)
        Dim regions As SheetView = Grid("fpRegions").ActiveSheet
        ' Every region row whose country (column 0) and state (column 1) both match is clicked. If
        ' none matches, nothing is clicked and the wine list keeps whatever it showed before.
        For r As Integer = 0 To regions.RowCount - 1
            If regions.Cells(r, 0).Text = country AndAlso regions.Cells(r, 1).Text = state Then ClickCell(Grid("fpRegions"), r, 1)
        Next
    End Sub

    ''' <summary>
    ''' Empty cells are skipped, so the result lists only the rows that have text in that column,
    ''' and its length is not the sheet's row count.
    ''' </summary>
    Private Function Labels(ByVal sheet As SheetView, ByVal column As Integer) As List(Of String)
        Dim found As New List(Of String)
        For r As Integer = 0 To sheet.RowCount - 1
            If sheet.Cells(r, column).Text <> "" Then found.Add(sheet.Cells(r, column).Text)
        Next
        Return found
    End Function

    <Fact>
    Public Sub PickingACategoryTypeAndRegionListsThatRegionsWinesOfThatType()
        PickRegion("USA", "Washington")
        ' Column 4 holds the wine names, and Washington has one Cabernet.
        Assert.Equal(New String() {"Cascade Cabernet"}, Labels(Grid("fpWineList").ActiveSheet, 4))

        ' Picking a second region replaces the list rather than adding to it: one wine becomes
        ' two.
        PickRegion("USA", "California")
        Dim wines As SheetView = Grid("fpWineList").ActiveSheet
        Assert.Equal(New String() {"Ridge Reserve Cabernet", "Hillside Cabernet"}, Labels(wines, 4))
        ' Column 6 holds the vintage; the description is kept as the name cell's note, and a wine
        ' without one has an empty note.
        Assert.Equal("2001", wines.Cells(0, 6).Text)
        Assert.Equal("Deep and dark, with cassis and cedar.", wines.Cells(0, 4).Note)
        Assert.Equal("", wines.Cells(1, 4).Note)
    End Sub

    <Fact>
    Public Sub TheOrderBoxesAndTheDeleteIconKeepTheCartInStep()
        PickRegion("USA", "California")
        Dim wines As FpSpread = Grid("fpWineList")
        Dim cart As SheetView = Grid("fpCart").ActiveSheet
        ' Column 10 is the order box; one click ticks it and adds a cart row.
        ClickCell(wines, 0, 10)
        ClickCell(wines, 1, 10)
        ' Cart column 2 reads "name - vintage" and column 3 holds the price; the cart grid is
        ' visible once it has rows.
        Assert.Equal(New String() {"Ridge Reserve Cabernet - 2001", "Hillside Cabernet - 2002"}, Labels(cart, 2))
        Assert.Equal("45", cart.Cells(0, 3).Text)
        Assert.True(Grid("fpCart").Visible)

        ' Unticking the first wine removes its cart row.
        ClickCell(wines, 0, 10)
        ' Only the unticked wine leaves; the other wine's row stays.
        Assert.Equal(New String() {"Hillside Cabernet - 2002"}, Labels(cart, 2))

        ' A reload ticks the wine still in the cart.
        PickRegion("USA", "California")
        ' NotEqual(True) allows either False or no value in the first wine's box.
        Assert.Equal(True, wines.ActiveSheet.Cells(1, 10).Value)
        Assert.NotEqual(True, wines.ActiveSheet.Cells(0, 10).Value)

        ' The cart row's delete icon removes it and unticks the wine.
        ClickCell(Grid("fpCart"), 0, 1)
        Assert.Empty(Labels(cart, 2))
        Assert.Equal(False, wines.ActiveSheet.Cells(1, 10).Value)
    End Sub

    <Fact>
    Public Sub AnOrderBoxChangedInItsOpenEditorKeepsTheCartInStep()
        PickRegion("USA", "California")
        Dim wines As FpSpread = Grid("fpWineList")
        Dim cart As SheetView = Grid("fpCart").ActiveSheet
        ' F2 on the first wine's box, a click on the open box, then Enter: ticked, then unticked.
        For Each expected As String() In {New String() {"Ridge Reserve Cabernet - 2001"}, New String() {}}
            wines.ActiveSheet.SetActiveCell(0, 10)
            Raise(wines, "OnKeyDown", New KeyEventArgs(Keys.F2))
            ' The click toggles the box inside the open editor, and StopCellEditing commits it.
            ' The same steps run twice on the same cell, ticking on the first pass and unticking
            ' on the second.
            Raise(wines.EditingControl, "OnClick", EventArgs.Empty)
            wines.StopCellEditing()
            Assert.Equal(expected, Labels(cart, 2))
        Next
    End Sub

    <Fact>
    Public Sub ShowSpreadShowsAndHidesTheGridsHeaders()
        PickRegion("USA", "California")
        ' One wine is ticked before the navigation grid is used.
        ClickCell(Grid("fpWineList"), 0, 10)
        Dim nav As FpSpread = Grid("fpNav")
        ' The cell at row 2, column 0 of fpNav switches the headers: the first click shows them on
        ' all eight grids and the second hides them again.
        ClickCell(nav, 2, 0)
        For Each name As String In New String() {"fpMainCategories", "fpSubCategories", "fpRegions", "fpWineList", "fpCart", "fpHeader", "fpSideBar", "fpNav"}
            Assert.True(Grid(name).ActiveSheet.RowHeader.Visible, name)
        Next
        Assert.True(Grid("fpCart").ActiveSheet.ColumnHeader.Visible)

        ClickCell(nav, 2, 0)
        Assert.False(Grid("fpWineList").ActiveSheet.RowHeader.Visible)
        Assert.False(Grid("fpHeader").ActiveSheet.ColumnHeader.Visible)
    End Sub

    <Fact>
    Public Sub RestingOnADescriptionShowsItInTheFrameWhichARightClickRemoves()
        PickRegion("USA", "California")
        Dim wines As FpSpread = Grid("fpWineList")
        Dim cell As Rectangle = wines.GetCellRectangle(0, 0, 0, 4)
        ' The display's own pointer is put out of the way first, so that its events do not move the tip.
        Cursor.Position = New Point(0, 0)
        Application.DoEvents()
        ' A move with no button pressed lands 10 pixels inside the first wine's name cell.
        Raise(wines, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, cell.X + 10, cell.Y + 10, 0))
        Dim shapes As DrawingSpace.ShapeCollection = wines.ActiveSheet.DrawingContainer.ContainedObjects
        Dim waited As Stopwatch = Stopwatch.StartNew()
        ' The frame is added only after the pointer rests, so messages are pumped every 20 ms
        ' until a shape appears or 3 seconds pass.
        While shapes.Count = 0 AndAlso waited.ElapsedMilliseconds < 3000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While

        Assert.Equal(1, shapes.Count)
        ' CType throws if the shape is anything other than a FramedTextShape.
        Dim frame As FramedTextShape = CType(shapes(0), FramedTextShape)
        Assert.Equal("Deep and dark, with cassis and cedar.", frame.Text)
        Assert.Same(wines, frame.Parent)

        ' A right-button press on the frame removes it from the drawing container and detaches it
        ' from the grid.
        Raise(frame, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Assert.Equal(0, shapes.Count)
        Assert.Null(frame.Parent)
    End Sub
End Class
