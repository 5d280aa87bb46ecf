' Demonstrates the spreadsheet library's CellRange type from a menu. Each query handler builds its
' own range over rows 0 to 2 and columns 0 to 2, calls one member, and appends the result as text
' to the list box. One handler instead applies that range to the active sheet as a cell span. The
' handlers share only the spreadsheet control and the list box, so query results do not depend on
' click order. The last handler resets both.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Public Class CellRangeForm

#Region "Initialization"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent call

    End Sub

#End Region

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' The constructor takes row, column, row count and column count, the same order used to
        ' copy a range below, so (0, 0, 3, 3) covers a 3 by 3 block at the top-left corner.
        Dim myRange As New FarPoint.Win.Spread.Model.CellRange(0, 0, 3, 3)
        ' Adding the span merges those nine cells on the active sheet into one displayed cell, and
        ' it stays there until the reset handler runs.
        FpSpread1.ActiveSheet.Models.Span.Add(myRange.Row, myRange.Column, myRange.RowCount, myRange.ColumnCount)
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim myRange As New FarPoint.Win.Spread.Model.CellRange(0, 0, 3, 3)
        ' The cell at row 1, column 1 falls inside rows 0 to 2 and columns 0 to 2.
        Dim mybool As Boolean = myRange.Contains(1, 1)
        ListBox1.Items.Add(mybool.ToString)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim myRange As New FarPoint.Win.Spread.Model.CellRange(0, 0, 3, 3)
        ' The second block starts at row 1, column 1 and spans 2 rows and 2 columns, so it ends at
        ' row 2, column 2, which is still inside the first range.
        Dim mybool As Boolean = myRange.Contains(1, 1, 2, 2)
        ListBox1.Items.Add(mybool.ToString)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim myRange As New FarPoint.Win.Spread.Model.CellRange(0, 0, 3, 3)
        Dim mybool As Boolean = myRange.Equals(0, 0, 3, 3)
        ListBox1.Items.Add(mybool.ToString)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim myRange As New FarPoint.Win.Spread.Model.CellRange(0, 0, 3, 3)
        ' The copy is built from the first range's own properties, so Equals compares two ranges
        ' with identical values.
        Dim myRange2 As New FarPoint.Win.Spread.Model.CellRange(myRange.Row, myRange.Column, myRange.RowCount, myRange.ColumnCount)
        Dim mybool As Boolean = myRange.Equals(myRange2)
        ListBox1.Items.Add(mybool.ToString)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim myRange As New FarPoint.Win.Spread.Model.CellRange(0, 0, 3, 3)
        Dim i As Integer = myRange.GetHashCode
        ListBox1.Items.Add(i.ToString)
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim myRange As New FarPoint.Win.Spread.Model.CellRange(0, 0, 3, 3)
        ' Column 1 lies between the range's first column, 0, and its last column, 2.
        Dim mybool As Boolean = myRange.IntersectColumn(1)
        ListBox1.Items.Add(mybool.ToString)
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim myRange As New FarPoint.Win.Spread.Model.CellRange(0, 0, 3, 3)
        Dim mybool As Boolean = myRange.IntersectRow(1)
        ListBox1.Items.Add(mybool.ToString)
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim myRange As New FarPoint.Win.Spread.Model.CellRange(0, 0, 3, 3)
        Dim mybool As Boolean = myRange.Intersects(1, 1, 2, 2)
        ListBox1.Items.Add(mybool.ToString)
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim myRange As New FarPoint.Win.Spread.Model.CellRange(0, 0, 3, 3)
        ListBox1.Items.Add(myRange.Column.ToString())
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim myRange As New FarPoint.Win.Spread.Model.CellRange(0, 0, 3, 3)
        ListBox1.Items.Add(myRange.ColumnCount.ToString())
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim myRange As New FarPoint.Win.Spread.Model.CellRange(0, 0, 3, 3)
        ListBox1.Items.Add(myRange.Row.ToString())
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim myRange As New FarPoint.Win.Spread.Model.CellRange(0, 0, 3, 3)
        ListBox1.Items.Add(myRange.RowCount.ToString())
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        ' Resetting the control also removes the span added by the first handler, and clearing the
        ' list box discards all earlier results.
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub
End Class
