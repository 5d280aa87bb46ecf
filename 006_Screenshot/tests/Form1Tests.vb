Imports System.Reflection
Imports FarPoint.Win.Spread

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The styled product sheet of Form1: its total, the opacity track bar, the picture check box and
''' the order-history dialog a product cell opens.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh form, shown in the constructor and disposed in Dispose.
    ''' </summary>
    Private ReadOnly form As New Form1()
    Private ReadOnly spread As FpSpread

    Public Sub New()
        form.Show()
        Application.DoEvents()
        spread = Member(Of FpSpread)("FpSpread1")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Function Member(Of T)(ByVal name As String) As T
        ' Form1's controls are read as non-public instance properties.
        Return CType(GetType(Form1).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), T)
    End Function

    <Fact>
    Public Sub TheTotalCellSumsTheQuantityColumn()
        Dim sheet As SheetView = spread.ActiveSheet
        Dim sum As Double = 0
        ' Rows 0 to 18 hold the quantities in column 3, and row 19 holds their total. Empty cells
        ' are skipped.
        For r As Integer = 0 To 18
            If sheet.Cells(r, 3).Value IsNot Nothing Then sum += CDbl(sheet.Cells(r, 3).Value)
        Next
        Assert.True(sum > 0)
        Assert.Equal(sum, CDbl(sheet.Cells(19, 3).Value))

        ' Raising row 0 by 5 must raise the total by 5, so the total follows later edits.
        sheet.Cells(0, 3).Value = CInt(sheet.Cells(0, 3).Value) + 5
        Assert.Equal(sum + 5, CDbl(sheet.Cells(19, 3).Value))
    End Sub

    <Fact>
    Public Sub TheTrackBarSetsItsAlphaOnTheSheetColours()
        Dim sheet As SheetView = spread.ActiveSheet
        ' Setting the bar to 90 must give alpha 90 to the alternating rows, the default style and
        ' the header cell, with each keeping its RGB.
        Member(Of TrackBar)("tbrOpacity").Value = 90
        Assert.Equal(Color.FromArgb(90, Color.GhostWhite), sheet.AlternatingRows(0).BackColor)
        Assert.Equal(Color.FromArgb(90, Color.Gainsboro), sheet.AlternatingRows(1).BackColor)
        Assert.Equal(90, CInt(sheet.DefaultStyle.BackColor.A))
        Assert.Equal(90, CInt(sheet.ColumnHeader.Cells(0, 9).BackColor.A))
    End Sub

    <Fact>
    Public Sub TheCheckBoxSetsAndClearsTheBackgroundPicture()
        ' At first, the background is PictureBox2's own image object.
        Assert.Same(Member(Of PictureBox)("PictureBox2").Image, spread.BackgroundImage)
        Member(Of CheckBox)("chkImage").Checked = False
        Assert.Null(spread.BackgroundImage)
        Member(Of CheckBox)("chkImage").Checked = True
        Assert.NotNull(spread.BackgroundImage)
    End Sub

    ''' <summary>Clicks the product cell of a row and closes the order history it opens with its button; returns the history.</summary>
    Private Function OpenHistory(ByVal row As Integer, Optional ByVal viewport As Integer = 0) As popupspread
        ' Nothing is returned if no popup appears while the press is handled.
        Dim opened As popupspread = Nothing
        ' The timer polls every 50 ms while the press is handled. When it finds the popup, it
        ' stops and clicks the popup's button whose text matches.
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick,
                Sub(sender, e)
                    opened = Application.OpenForms.OfType(Of popupspread)().FirstOrDefault()
                    If opened IsNot Nothing Then
                        timer.Stop()
                        opened.Controls.OfType(Of Button)().Single(Function(b) b.Text = "关闭").PerformClick()
                    End If
                End Sub
            timer.Start()
            ' The click lands 10 pixels right and 5 down inside the product cell, column 1, of the
            ' given row viewport.
            Dim cell As Rectangle = spread.GetCellRectangle(viewport, 0, row, 1)
            Dim click As New MouseEventArgs(MouseButtons.Left, 1, cell.X + 10, cell.Y + 5, 0)
            GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {click})
        End Using
        Return opened
    End Function

    <Fact>
    Public Sub AProductCellOpensTheOrderHistoryWhichItsButtonCloses()
        Dim opened As popupspread = OpenHistory(2)

        Assert.NotNull(opened)
        Assert.Equal("Last Order", opened.Controls.OfType(Of FpSpread)().Single().ActiveSheet.ColumnHeader.Columns(0).Label)
        ' After its button is clicked, the popup must no longer be visible.
        Assert.False(opened.Visible)
    End Sub

    ''' <summary>The total row's cells were emptied with Text "", so its product cell reads 0 and opens the history too.</summary>
    <Fact>
    Public Sub TheTotalRowsProductCellOpensTheOrderHistory()
        ' Column 5 of the total row holds no value.
        Assert.Null(spread.ActiveSheet.GetValue(19, 5))
        ' Row 19 is shown in the second row viewport, which starts at it.
        Assert.NotNull(OpenHistory(19, 1))
    End Sub
    <Fact>
    Public Sub TheRightViewportScrollsAColumnAStepByItsOwnBar()
        ' The rightmost horizontal bar belongs to the right viewport, and its left edge must lie
        ' past a third of the grid's width.
        Dim bar As HScrollBar = spread.Controls.OfType(Of HScrollBar)().OrderBy(Function(b) b.Left).Last()
        Assert.True(bar.Left > spread.Width \ 3)
        ' One SmallChange step must move viewport 1's left column to 4, while viewport 0 stays at
        ' column 0.
        bar.Value += bar.SmallChange
        Assert.Equal(4, spread.GetViewportLeftColumn(1))
        Assert.Equal(0, spread.GetViewportLeftColumn(0))
    End Sub

End Class
