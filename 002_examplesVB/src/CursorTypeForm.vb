Imports FarPoint.Win.Spread
Public Class CursorTypeForm

    ''' <summary>
    ''' The designer call inside creates FpSpread1, Label1 and the menu items, so it must finish
    ''' before any handler below runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    ''' <summary>
    ''' Three sheets give the tab strip and its split box something to show, so the TabStrip and
    ''' TabStripSplitBox cursors can be seen; the tab strip policy is set here and set again after a
    ''' reset.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FpSpread1.Sheets.Count = 3
        FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded
    End Sub

    ''' <summary>
    ''' Each menu handler follows the same order: load a cursor file, assign it to one spread area,
    ''' then show the menu text. If the file cannot be loaded, the Cursor constructor throws before
    ''' SetCursor, so neither the spread nor the label changes.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' The relative path is resolved against the process's current directory, not the
        ' executable's folder, so it only finds the file when run from a folder next to bin.
        Dim c As New Cursor("..\bin\colhdr.cur")
        ' SetCursor replaces the cursor for just this area; cursors set earlier for other areas
        ' stay in place until MenuItem18 resets the control.
        FpSpread1.SetCursor(CursorType.ColumnHeader, c)
        ' The label shows only the most recently changed area, not every area customized so far.
        Label1.Text = Me.MenuItem2.Text
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim c As New Cursor("..\bin\colrsz.cur")
        FpSpread1.SetCursor(CursorType.ColumnResize, c)
        Label1.Text = MenuItem3.Text
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim c As New Cursor("..\bin\hbar.cur")
        FpSpread1.SetCursor(CursorType.ColumnSplitBar, c)
        Label1.Text = MenuItem4.Text
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim c As New Cursor("..\bin\hbox.cur")
        FpSpread1.SetCursor(CursorType.ColumnSplitBox, c)
        Label1.Text = MenuItem5.Text
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim c As New Cursor("..\bin\grayarea.cur")
        FpSpread1.SetCursor(CursorType.Corner, c)
        Label1.Text = MenuItem6.Text
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim c As New Cursor("..\bin\dragdrop.cur")
        FpSpread1.SetCursor(CursorType.DragDropArea, c)
        ' Drag-and-drop is switched on together with its cursor, and it stays on for the rest of
        ' the session, including after other menu choices.
        FpSpread1.AllowDragDrop = True
        Label1.Text = MenuItem7.Text
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim c As New Cursor("..\bin\dragfill.cur")
        FpSpread1.SetCursor(CursorType.DragFill, c)
        ' Drag fill is enabled the same way and likewise remains on after this handler.
        FpSpread1.AllowDragFill = True
        Label1.Text = MenuItem8.Text
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim c As New Cursor("..\bin\padlock.cur")
        FpSpread1.SetCursor(CursorType.LockedCell, c)
        ' Only the top-left cell of the active sheet is marked locked. Protecting the sheet
        ' afterward enforces that lock, so the LockedCell cursor applies over that one cell.
        FpSpread1.ActiveSheet.Cells(0, 0).Locked = True
        FpSpread1.ActiveSheet.Protect = True
        Label1.Text = MenuItem9.Text
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim c As New Cursor("..\bin\cell.cur")
        ' The Normal area covers ordinary cells, so this cursor is the one seen over most of the
        ' sheet.
        FpSpread1.SetCursor(CursorType.Normal, c)
        Label1.Text = MenuItem10.Text
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim c As New Cursor("..\bin\ibar.cur")
        FpSpread1.SetCursor(CursorType.RowColumnSplitBar, c)
        Label1.Text = MenuItem11.Text
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim c As New Cursor("..\bin\rowhdr.cur")
        FpSpread1.SetCursor(CursorType.RowHeader, c)
        Label1.Text = MenuItem12.Text
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim c As New Cursor("..\bin\rowrsz.cur")
        FpSpread1.SetCursor(CursorType.RowResize, c)
        Label1.Text = MenuItem13.Text
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim c As New Cursor("..\bin\vbar.cur")
        FpSpread1.SetCursor(CursorType.RowSplitBar, c)
        Label1.Text = MenuItem14.Text
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim c As New Cursor("..\bin\vbox.cur")
        FpSpread1.SetCursor(CursorType.RowSplitBox, c)
        Label1.Text = MenuItem15.Text
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim c As New Cursor("..\bin\tab.cur")
        FpSpread1.SetCursor(CursorType.TabStrip, c)
        Label1.Text = MenuItem16.Text
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim c As New Cursor("..\bin\tbox.cur")
        FpSpread1.SetCursor(CursorType.TabStripSplitBox, c)
        Label1.Text = MenuItem17.Text
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        ' Reset restores the control's defaults, which drops every custom cursor and setting, so
        ' the tab strip policy is applied again here. Load's count of three sheets is not
        ' reapplied.
        FpSpread1.Reset()
        FpSpread1.TabStripPolicy = TabStripPolicy.AsNeeded
    End Sub
End Class
