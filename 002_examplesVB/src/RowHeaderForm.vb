' Each menu handler below exercises one feature of the row header on the FpSpread1 control's
' active sheet, and some handlers write what they read into ListBox1. Each handler fetches the
' RowHeader again from the current active sheet, so the handlers do not depend on each other. Most
' of them set the header's column count first, so that the column indexes they use afterwards
' exist. MenuItem14 undoes all of this by resetting the spread and clearing the list box.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Public Class RowHeaderForm
    Inherits System.Windows.Forms.Form

    Public Sub New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim sh As SheetView = Me.FpSpread1.ActiveSheet
        Dim rh As RowHeader = sh.RowHeader

        rh.ColumnCount = 6
        ' Tabs separate columns and CrLf separates rows, so the text holds 2 rows of 4 values,
        ' filling the block that starts at row 0, column 0 and is 2 rows by 4 columns.
        rh.SetClip(0, 0, 2, 4, "1" + ControlChars.Tab + "2" + ControlChars.Tab + "3" + ControlChars.Tab + "4" + ControlChars.CrLf + "5" + ControlChars.Tab + "6" + ControlChars.Tab + "7" + ControlChars.Tab + "8")
        ' Reading back the same 2 by 4 block returns it in the same tab and CrLf layout, so the
        ' list box shows what was just written.
        Dim text1 As String = rh.GetClip(0, 0, 2, 4)
        Me.ListBox1.Items.Add(text1)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim sh As SheetView = Me.FpSpread1.ActiveSheet
        Dim rh As RowHeader = sh.RowHeader

        rh.ColumnCount = 6
        ' This works like the clip handler above, but it goes through the value variants instead
        ' of the text variants.
        rh.SetClipValue(0, 0, 2, 4, "1" + ControlChars.Tab + "2" + ControlChars.Tab + "3" + ControlChars.Tab + "4" + ControlChars.CrLf + "5" + ControlChars.Tab + "6" + ControlChars.Tab + "7" + ControlChars.Tab + "8")
        Dim text1 As String = rh.GetClipValue(0, 0, 2, 4)
        Me.ListBox1.Items.Add(text1)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim sh As SheetView = Me.FpSpread1.ActiveSheet
        Dim rh As RowHeader = sh.RowHeader

        rh.ColumnCount = 4
        ' The count is converted to a string before it is added, so the list shows a plain number.
        Me.ListBox1.Items.Add(rh.AlternatingRows.Count.ToString)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim sh As SheetView = Me.FpSpread1.ActiveSheet
        Dim rh As RowHeader = sh.RowHeader

        rh.ColumnCount = 4
        rh.AutoText = HeaderAutoText.Letters
        ' The index is zero-based, so 2 places the automatic letters in the third of the four
        ' header columns set just above.
        rh.AutoTextIndex = 2
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim sh As SheetView = Me.FpSpread1.ActiveSheet
        Dim rh As RowHeader = sh.RowHeader

        rh.ColumnCount = 4
        ' The range runs from corner cell (0, 0) to corner cell (3, 3), so all four header columns
        ' are coloured across the first four rows.
        rh.Cells(0, 0, 3, 3).BackColor = Color.Teal
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim sh As SheetView = Me.FpSpread1.ActiveSheet
        Dim rh As RowHeader = sh.RowHeader

        rh.ColumnCount = 4
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim sh As SheetView = Me.FpSpread1.ActiveSheet
        Dim rh As RowHeader = sh.RowHeader

        rh.ColumnCount = 4
        ' Index 3 is the last of the four header columns.
        rh.Columns(3).BackColor = Color.Teal
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim sh As SheetView = Me.FpSpread1.ActiveSheet
        Dim rh As RowHeader = sh.RowHeader

        Dim style1 As New StyleInfo
        style1.BackColor = Color.Red
        ' Header cells that have no own colour take the red from this default style.
        rh.DefaultStyle = style1
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim sh As SheetView = Me.FpSpread1.ActiveSheet
        Dim rh As RowHeader = sh.RowHeader

        ' This adds the length of the style name, not the name itself.
        Me.ListBox1.Items.Add(rh.DefaultStyleName.Length)
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim sh As SheetView = Me.FpSpread1.ActiveSheet
        Dim rh As RowHeader = sh.RowHeader

        Me.ListBox1.Items.Add(rh.Rows.Count.ToString)
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        ' Reset undoes the changes made by the other handlers, and the list box is cleared so it
        ' matches.
        Me.FpSpread1.Reset()
        Me.ListBox1.Items.Clear()
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        ' One GridLine object is used for both the horizontal and vertical header lines.
        Dim gl As New GridLine(GridLineType.Lowered, Color.LightBlue, Color.Blue, Color.DarkBlue)
        Dim sh As SheetView = Me.FpSpread1.ActiveSheet
        Dim rh As RowHeader = sh.RowHeader

        rh.ColumnCount = 4
        rh.HorizontalGridLine = gl
        rh.VerticalGridLine = gl
    End Sub
End Class
