' Demonstrates the Spread Row object. Each menu handler gets a Row from FpSpread1's active sheet,
' usually row 0, and then reads or changes one member of that Row. Handlers that report a result
' add strings to ListBox1. Several of them log the row count before and after a call so the effect
' shows in the list. No handler keeps a Row between clicks: each looks it up again by index, so an
' earlier Add or Remove changes which row a later click reaches. The last handler resets the
' control and clears the list.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class RowForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        ' The count is logged on both sides of Add, so the two list entries show what Add did to
        ' the sheet.
        ListBox1.Items.Add(FpSpread1.ActiveSheet.RowCount.ToString)

        ' 创建Add
        row1.Add()

        ListBox1.Items.Add(FpSpread1.ActiveSheet.RowCount.ToString)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        ' 比较
        Dim b As Boolean = row1.Equals(FpSpread1.ActiveSheet.Rows(0))

        ' Rows(0) is looked up twice, so this reports whether two separate lookups of the same
        ' index compare equal.
        ListBox1.Items.Add(b.ToString)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        ' 获取HashCode
        Dim i As Integer = row1.GetHashCode()

        ' Comparing this number across clicks shows whether repeated lookups of row 0 give the
        ' same hash.
        ListBox1.Items.Add(i.ToString)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        ListBox1.Items.Add(FpSpread1.ActiveSheet.RowCount.ToString)

        ' After removal, the next Rows(0) lookup in any handler reaches whichever row now sits
        ' first.
        row1.Remove()

        ListBox1.Items.Add(FpSpread1.ActiveSheet.RowCount.ToString)
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        ' 设置背景色
        row1.BackColor = Color.Yellow

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        ' border
        row1.Border = New FarPoint.Win.BevelBorder(False)

    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        ' 设置单元类型
        row1.CellType = New CheckBoxCellType

    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        ' 设置Editor/Formatter/renderer
        row1.Editor = New TextCellType
        ' The same TextCellType class fills all three roles, each as its own new instance.
        row1.Formatter = New TextCellType
        row1.Renderer = New TextCellType

    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        ' 设置字体
        Dim fnt As New System.Windows.Forms.FontDialog
        ' If the dialog is cancelled the font stays unchanged, but the marker text below is still
        ' written to cell A1.
        If (fnt.ShowDialog() = DialogResult.OK) Then
            row1.Font = fnt.Font
        End If
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "Font"
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)
        Dim clr As New System.Windows.Forms.ColorDialog
        ' If the dialog is cancelled the fore color stays unchanged, but cell A1 still gets its
        ' marker text.
        If (clr.ShowDialog() = DialogResult.OK) Then
            row1.ForeColor = clr.Color
        End If
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "ForeColor"
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim row1 As FarPoint.Win.Spread.Row
        ' Seeds A1 and A2 with 10 each so the formula set below has numbers to add, 10 + 10 giving
        ' 20.
        FpSpread1.ActiveSheet.SetValue(0, 0, 10)
        FpSpread1.ActiveSheet.SetValue(1, 0, 10)

        ' 设置公式
        row1 = FpSpread1.ActiveSheet.Cells(2, 0).Row
        ' The row is reached through cell (2, 0), the third row, directly under the two seeded
        ' cells, so the formula does not refer to its own row.
        row1.Formula = "A1 + A2"

    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        ' 设置行高
        row1.Height = 70
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        '	设置文本对齐方式
        row1.HorizontalAlignment = CellHorizontalAlignment.Right
        row1.VerticalAlignment = CellVerticalAlignment.Bottom
        ' The extra height gives the bottom alignment room to differ visibly from the top.
        row1.Height = 70
        FpSpread1.ActiveSheet.SetValue(0, 0, "Alignment")
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        ' Rows(0, 3) yields one Row spanning indices 0 through 3, and Index and Index2 below
        ' report its two ends.
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0, 3)

        ' 显示索引信息
        ListBox1.Items.AddRange(New Object() {row1.Index.ToString, row1.Index2.ToString})
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim i As Integer
        Dim row1 As FarPoint.Win.Spread.Row

        ' 设置Label
        For i = 0 To 3
            ' Each pass fetches the row through its first cell. Because + binds tighter than &, i
            ' + 1 is computed before joining, so i = 0 gives "Row 1" and i = 3 gives "Row 4".
            row1 = FpSpread1.ActiveSheet.Cells(i, 0).Row
            row1.Label = "Row " & i + 1
        Next
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        ' The property set below applies to the span of rows 0 to 3 as a single Row object.
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0, 3)

        '	设置Locked
        row1.Locked = True
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        ' As with Locked, the page break is set on the whole four-row span at once.
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0, 3)

        '	设置PageBreak
        row1.PageBreak = True
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        ' The Row comes from a 251 by 251 cell range starting at A1, and only its Parent
        ' collection is used.
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Cells(0, 0, 250, 250).Row

        ' 得到Parent
        Dim prm As FarPoint.Win.Spread.Rows = row1.Parent
        ListBox1.Items.Add(prm.ToString)
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        ' 设置ParentStyle与Style
        row1.ParentStyleName = "Parent"
        ' Both names refer to named styles that this handler does not create itself.
        row1.StyleName = "Style"
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        ' 不可拉动
        row1.Resizable = False
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        ' 设置Tag
        row1.Tag = "Row"
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim row1 As FarPoint.Win.Spread.Row = FpSpread1.ActiveSheet.Rows(0)

        ' 不可见
        row1.Visible = False
    End Sub

    ' 恢复
    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        ' Resetting the spread discards the changes made by the other handlers, and clearing the
        ' list drops their logged results too.
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub


End Class
