Imports FarOut_
Imports System.Collections.Generic
Imports System.Reflection
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The four sheets of Form1, used as a user would: the renderer combo, the own drop-down cell
''' type, the label preview of nwind's Employees (Common/nwind.sql has 14) and the batting table.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new class instance for each test, so every test gets a fresh form, created
    ''' here and disposed in Dispose.
    ''' </summary>
    Private ReadOnly form As New Form1()
    Private ReadOnly spread As FpSpread

    Public Sub New()
        ' Show followed by DoEvents lets the form load and lay out before the grid is looked up.
        form.Show()
        Application.DoEvents()
        spread = Member(Of FpSpread)(form, "FpSpread1")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Reads a non-public instance member by name, trying a property first and then a field. If the
    ''' name matches neither, GetField returns Nothing and the call fails.
    ''' </summary>
    Private Shared Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim prop As PropertyInfo = owner.GetType().GetProperty(name, flags)
        If prop IsNot Nothing Then Return CType(prop.GetValue(owner), T)
        Return CType(owner.GetType().GetField(name, flags).GetValue(owner), T)
    End Function

    ''' <summary>
    ''' Invokes a non-public On* handler by reflection so the control reacts as if to real input.
    ''' GetMethod searches the runtime type, which also finds the protected methods FpSpread
    ''' inherits from Control.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>
    ''' One click sends OnMouseDown and then OnMouseUp. More clicks send only OnMouseDoubleClick, so
    ''' callers send a single click first to place the press.
    ''' </summary>
    Private Shared Sub Click(ByVal grid As FpSpread, ByVal x As Integer, ByVal y As Integer, Optional ByVal clicks As Integer = 1)
        Dim e As New MouseEventArgs(MouseButtons.Left, clicks, x, y, 0)
        Raise(grid, If(clicks = 1, "OnMouseDown", "OnMouseDoubleClick"), e)
        If clicks = 1 Then Raise(grid, "OnMouseUp", e)
    End Sub

    Private Shared Sub ClickCell(ByVal grid As FpSpread, ByVal row As Integer, ByVal column As Integer)
        Dim cell As Rectangle = grid.GetCellRectangle(0, 0, row, column)
        ' The click lands 5 pixels right of the cell's left edge at mid height, in viewport (0,
        ' 0).
        Click(grid, cell.X + 5, cell.Y + cell.Height \ 2)
    End Sub

    <Fact>
    Public Sub EachRendererChosenInTheComboIsSetOnTheGrid()
        Dim expected() As Type = {GetType(DefaultSelectionRenderer), GetType(BackwardDiagonalSelectionRenderer), GetType(CrossSelectionRenderer),
            GetType(DivotSelectionRenderer), GetType(SmallGridSelectionRenderer), GetType(WaveSelectionRenderer), GetType(PathGradientSelectionRenderer)}
        ' Indexes are visited out of order so that each pick differs from the last. expected is
        ' indexed by combo position, so its order must match the combo's items.
        For Each i As Integer In New Integer() {3, 1, 6, 0, 5, 2, 4}
            ' Clicking cell (4, 1) opens the combo again for each pick. The test takes the grid's
            ' one FpCombo child.
            ClickCell(spread, 4, 1)
            Dim combo As FarPoint.Win.FpCombo = spread.Controls.OfType(Of FarPoint.Win.FpCombo)().Single()
            combo.SelectedIndex = i
            ' Committing the selection and closing the drop-down are both raised, as a user's pick
            ' would raise them. The renderer must then be the type at that index, and the cell
            ' must store the index.
            Raise(combo, "OnSelectionChangeCommitted", EventArgs.Empty)
            Raise(combo, "OnDropDownClosed", EventArgs.Empty)
            Assert.IsType(expected(i), spread.SelectionRenderer)
            Assert.Equal(i, CInt(spread.Sheets(0).Cells(4, 1).Value))
        Next
    End Sub

    <Fact>
    Public Sub TheDropDownListSetsTheChosenEmployeesId()
        spread.ActiveSheetIndex = 1
        Dim sheet As SheetView = spread.Sheets(1)
        Dim cell As Rectangle = spread.GetCellRectangle(0, 0, 7, 1)
        ' The click lands 4 pixels inside the right edge of cell (7, 1) on sheet 1, where the
        ' drop-down button is.
        Click(spread, cell.Right - 4, cell.Y + cell.Height \ 2)

        ' The list is the sub-editor's control, which is itself a grid.
        Dim list As FpSpread = CType(CType(sheet.Cells(7, 1).CellType, EditBaseCellType).SubEditor.GetSubEditorControl(), FpSpread)
        Assert.True(list.Visible)
        Dim harry As Rectangle = list.GetCellRectangle(0, 0, 2, 0)
        ' Row 2 of the list is clicked and then double-clicked. The double-click must commit id 2
        ' into the cell, and FindForm returning Nothing shows the list is no longer on a form.
        Click(list, harry.X + 5, harry.Y + 5)
        Click(list, harry.X + 5, harry.Y + 5, 2)

        Assert.Equal(2, CInt(sheet.Cells(7, 1).Value))
        Assert.Null(list.FindForm())
    End Sub

    <Fact>
    Public Sub EscapeClosesTheDropDownListAndKeepsTheValue()
        spread.ActiveSheetIndex = 1
        Dim sheet As SheetView = spread.Sheets(1)
        ' A known value of 4 is set first, so the check can show that Escape left it unchanged.
        sheet.Cells(7, 1).Value = 4
        Dim cell As Rectangle = spread.GetCellRectangle(0, 0, 7, 1)
        Click(spread, cell.Right - 4, cell.Y + cell.Height \ 2)
        Dim list As FpSpread = CType(CType(sheet.Cells(7, 1).CellType, EditBaseCellType).SubEditor.GetSubEditorControl(), FpSpread)
        Dim harry As Rectangle = list.GetCellRectangle(0, 0, 2, 0)
        Click(list, harry.X + 5, harry.Y + 5)

        ' Escape is sent to the form hosting the list after a row was clicked but not
        ' double-clicked.
        Raise(list.FindForm(), "OnKeyDown", New KeyEventArgs(Keys.Escape))

        Assert.Null(list.FindForm())
        Assert.Equal(4, CInt(sheet.Cells(7, 1).Value))
    End Sub

    <Fact>
    Public Sub TheBattingTableComputesItsFormulasAndSortsByAClickedHeading()
        spread.ActiveSheetIndex = 3
        Dim sheet As SheetView = spread.Sheets(3)
        ' Sorted on AB at start: A. Soriano (451 AB, 128 H, 19 2B, 4 3B, 24 HR, 26 BB) leads.
        Assert.Equal("A. Soriano", sheet.Cells(4, 1).Text)
        ' Column 8 is total bases: hits plus one extra base per 2B, two per 3B and three per HR,
        ' so 128 + 19 + 8 + 72 = 227.
        Assert.Equal(227.0, CDbl(sheet.Cells(4, 8).Value))
        ' Column 14 is hits over at-bats, 128/451 ≈ 0.2838, compared to nine decimal places.
        Assert.Equal(128 / 451, CDbl(sheet.Cells(4, 14).Value), 9)
        ' Column 15 adds walks to both hits and at-bats: 154/477.
        Assert.Equal((128 + 26) / (451 + 26), CDbl(sheet.Cells(4, 15).Value), 9)
        ' Column 16 is total bases over at-bats: 227/451.
        Assert.Equal(227 / 451, CDbl(sheet.Cells(4, 16).Value), 9)
        ' The average displays with three decimals, so 0.2838 is shown as 0.284.
        Assert.Equal("0.284", sheet.Cells(4, 14).Text)
        ' The totals add up all twelve players, E. Wilson (row 15) included: 3182 AB and 860 H.
        For Each column As Integer In New Integer() {2, 4}
            Dim sum As Double = 0
            For r As Integer = 4 To 15
                sum += CDbl(sheet.Cells(r, column).Value)
            Next
            ' Row 17 must hold the sum computed here: at-bats in column 2 and hits in column 4.
            Assert.Equal(sum, CDbl(sheet.Cells(17, column).Value))
        Next
        Assert.Equal(3182.0, CDbl(sheet.Cells(17, 2).Value))
        Assert.Equal(860.0, CDbl(sheet.Cells(17, 4).Value))

        ' Clicking the heading of column 14 in header row 3 sorts the players by average.
        ClickCell(spread, 3, 14)

        Dim averages As New List(Of Double)
        For r As Integer = 4 To 15
            averages.Add(CDbl(sheet.Cells(r, 14).Value))
        Next
        ' The averages, read from top to bottom, must now be in descending order.
        Assert.Equal(averages.OrderByDescending(Function(v) v), averages)
        ' E. Wilson (.216) now sorts above T. Zeile (.202).
        Assert.Equal("E. Wilson", sheet.Cells(14, 1).Text)
        Assert.Equal("T. Zeile", sheet.Cells(15, 1).Text)
        ' The sorted column's cells are shaded LightGray, while other columns keep no colour.
        Assert.Equal(Color.LightGray, sheet.Cells(15, 14).BackColor)
        Assert.Equal(Color.Empty, sheet.Cells(4, 2).BackColor)

        ' Clicking column 10's heading re-sorts the table. The new first row's total bases must be
        ' 190.
        ClickCell(spread, 3, 10)

        Assert.Equal("J. Giambi", sheet.Cells(4, 1).Text)
        Assert.Equal(190.0, CDbl(sheet.Cells(4, 8).Value))
    End Sub

    <Fact>
    Public Sub ThePreviewPrintsTwoLabelsALineFromTheEmployeesRows()
        spread.ActiveSheetIndex = 2
        ' The form's main menu must be attached before its item is clicked.
        Assert.Same(Member(Of MainMenu)(form, "MainMenu1"), form.Menu)
        Dim pages As List(Of Bitmap) = Nothing
        ' The timer fires while the menu click is still being handled. Every 100 ms it scans the
        ' open forms, copies the pages from the preview control's non-public page_infos once that
        ' field is set, and closes the dialog.
        Using timer As New Timer() With {.Interval = 100}
            AddHandler timer.Tick,
                Sub(sender, e)
                    For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        Dim preview As PrintPreviewDialog = TryCast(open, PrintPreviewDialog)
                        If preview IsNot Nothing Then
                            Dim shown() As System.Drawing.Printing.PreviewPageInfo = Member(Of System.Drawing.Printing.PreviewPageInfo())(preview.PrintPreviewControl, "page_infos")
                            If shown IsNot Nothing Then
                                ' Each page is copied into a new Bitmap so it stays usable after
                                ' the dialog is closed.
                                pages = shown.Select(Function(p) New Bitmap(p.Image)).ToList()
                                preview.Close()
                            End If
                        End If
                    Next
                End Sub
            timer.Start()
            Member(Of MenuItem)(form, "MenuItem3").PerformClick()
        End Using

        ' 15 rows (14 employees and the new row) at 12 labels a page.
        Assert.Equal(2, pages.Count)
        Dim last As Bitmap = pages(1)
        ' Page 2 must show ink in the 40-pixel band at its top left, and none in a full-width band
        ' a third of the way down.
        Assert.True(Inked(last, 0, 0, last.Width \ 2, 40), "the first label of page 2 is printed")
        Assert.False(Inked(last, 0, last.Height \ 3, last.Width, 40), "page 2 ends after its first line")
    End Sub

    ''' <summary>Whether a band of a page image holds any dark pixel.</summary>
    Private Shared Function Inked(ByVal page As Bitmap, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer) As Boolean
        ' The band is clipped to the image size. A pixel with brightness below 0.5 counts as ink.
        For py As Integer = y To Math.Min(page.Height, y + height) - 1
            For px As Integer = x To Math.Min(page.Width, x + width) - 1
                If page.GetPixel(px, py).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function
End Class
