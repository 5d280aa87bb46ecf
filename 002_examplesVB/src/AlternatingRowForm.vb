' Demonstrates the alternating-row settings of a FarPoint Spread sheet through menu handlers. Most
' handlers fetch the first entry of the active sheet's AlternatingRows collection, then change one
' property or read one value. ListBox1 acts as an output log: handlers that query something append
' the result as a string, so repeated clicks add more lines. Effects build up on the same spread
' until MenuItem27 resets it, so a later click can show the combined result of earlier ones.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class AlternatingRowForm

	''' <summary>
	''' InitializeComponent must run first because every handler below uses FpSpread1, ListBox1 or a
	''' menu item that the designer code creates.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'该调用是 Windows 窗体设计器所必需的。
		InitializeComponent()

		'在 InitializeComponent() 调用之后添加任何初始化。
	End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' Index 0 is used throughout, so the handlers rely on the collection holding at least one
        ' entry.
        Dim objAlternatingRow1 As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        objAlternatingRow1.BackColor = Color.Red
        ' Compares the modified object with a second lookup of the same index and logs True or
        ' False, showing whether the two lookups are equal.
        Dim objFlag As Boolean = objAlternatingRow1.Equals(FpSpread1.ActiveSheet.AlternatingRows(0))
        Me.ListBox1.Items.Add(objFlag.ToString())
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        objAlternatingRow.BackColor = Color.Red
        ' Logs the hash code after a color change; MenuItem6 does exactly the same, so values from
        ' either can be compared across clicks.
        Dim objHashCode As Integer = objAlternatingRow.GetHashCode()
        Me.ListBox1.Items.Add(objHashCode.ToString())
    End Sub


    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        objAlternatingRow.BackColor = Color.Red
        Dim objHashCode As Integer = objAlternatingRow.GetHashCode()
        Me.ListBox1.Items.Add(objHashCode.ToString())
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        ' Lowered bevel with blue and light blue colors and a width of 2.
        objAlternatingRow.Border = New BevelBorder(BevelBorderType.Lowered, Color.Blue, Color.LightBlue, 2)
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        ' Replaces the cell type of the alternating rows, so their cells display as buttons.
        objAlternatingRow.CellType = New ButtonCellType()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        ' Only the editor is set here, so nothing changes on screen until a cell enters edit mode,
        ' which the message asks the user to do.
        objAlternatingRow.Editor = New CheckBoxCellType()

        MessageBox.Show("使第一行的单元格进入编辑模式，以显示编辑器。")
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        ' Fills column 0 of the first three rows so that rows both with and without the
        ' alternating style show text once the font is applied.
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "Test"
        FpSpread1.ActiveSheet.Cells(1, 0).Text = "For"
        FpSpread1.ActiveSheet.Cells(2, 0).Text = "Fonts"

        Dim objFontDialog As FontDialog = New FontDialog()
        ' Cancelling the dialog leaves the font unchanged.
        If objFontDialog.ShowDialog() = DialogResult.OK Then
            objAlternatingRow.Font = objFontDialog.Font
            objAlternatingRow.Font = objFontDialog.Font
        End If
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        objAlternatingRow.ForeColor = Color.Blue
        ' Text is placed in cell (0,0) so the new fore color has something to show.
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "ForeColor"
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        ' Setting the editor, formatter and renderer together makes editing, formatting and
        ' display all use check boxes; MenuItem18 repeats this.
        objAlternatingRow.Editor = New CheckBoxCellType()
        objAlternatingRow.Formatter = New CheckBoxCellType()
        objAlternatingRow.Renderer = New CheckBoxCellType()
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        objAlternatingRow.HorizontalAlignment = CellHorizontalAlignment.Right
        objAlternatingRow.VerticalAlignment = CellVerticalAlignment.Top
        ' Enlarges row 0 to 80 and column 0 to 120 so that right and top alignment stand out
        ' against the cell edges.
        FpSpread1.ActiveSheet.Rows(0).Height = 80
        FpSpread1.ActiveSheet.Columns(0).Width = 120
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "Alignment"
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        Me.ListBox1.Items.Add(objAlternatingRow.Index.ToString())
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        ' Marks the cells covered by the alternating rows as locked.
        objAlternatingRow.Locked = True
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        Me.ListBox1.Items.Add(objAlternatingRow.Parent.ToString())
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        ' Makes the alternating rows take their defaults from the named style given here.
        objAlternatingRow.ParentStyleName = "DataAreaDefault"

    End Sub

    Private Sub MenuItem18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        objAlternatingRow.Editor = New CheckBoxCellType()
        objAlternatingRow.Formatter = New CheckBoxCellType()
        objAlternatingRow.Renderer = New CheckBoxCellType()
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        ' The name passed to the constructor must match the StyleName string assigned below, since
        ' the row refers to the style by name.
        Dim objNamedStyle As NamedStyle = New NamedStyle("TestStyle")
        FpSpread1.NamedStyles.Add(objNamedStyle)
        objNamedStyle.BackColor = Color.LightBlue

        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        objAlternatingRow.StyleName = "TestStyle"
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        ' Sets the number of alternating-row entries to 3 and logs the count read back, so the
        ' user can check the value was accepted.
        FpSpread1.ActiveSheet.AlternatingRows.Count = 3
        Me.ListBox1.Items.Add(FpSpread1.ActiveSheet.AlternatingRows.Count.ToString())
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        Dim objColorDialog As ColorDialog = New ColorDialog()
        If objColorDialog.ShowDialog() = DialogResult.OK Then
            ' The color is applied only when the dialog returns OK.
            Me.FpSpread1.ActiveSheet.AlternatingRows(0).BackColor = objColorDialog.Color
        End If
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Me.ListBox1.Items.Add(FpSpread1.ActiveSheet.AlternatingRows(0).Parent.ToString())
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        Dim objAlternatingRow As AlternatingRow = FpSpread1.ActiveSheet.AlternatingRows(0)
        objAlternatingRow.BackColor = Color.Yellow
        ' Requests a redraw of the row after the color change.
        objAlternatingRow.Invalidate()
    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        ' Returns the spread to its default state, undoing the settings made by the other
        ' handlers.
        FpSpread1.Reset()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
