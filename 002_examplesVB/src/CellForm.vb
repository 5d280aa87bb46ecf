''' <summary>
''' Demonstrates the per-cell features of a FarPoint Spread control: each menu handler gets a Cell
''' object from the active sheet, mostly the top-left cell at (0, 0), and sets or reads one property
''' on it. Some handlers write their results to ListBox1, which MenuItem35 clears together with the
''' grid. Handlers share no state beyond FpSpread1 and ListBox1, so they can run in any order. Each
''' change builds on whatever earlier clicks left in the sheet until MenuItem35 resets it. Several
''' handlers repeat others exactly, such as MenuItem6 and MenuItem19, MenuItem14 and MenuItem28, and
''' MenuItem15 and MenuItem18.
''' </summary>
Public Class CellForm

    ''' <summary>
    ''' The designer-created controls that every handler touches, FpSpread1 and ListBox1, exist only
    ''' after InitializeComponent runs, so code that uses them has to come after that call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim cel1 As FarPoint.Win.Spread.Cell
        ' The cell is held as Object so that Equals below compares the Cell with the same
        ' reference it was cast from; the listed True or False shows how Cell.Equals treats that
        ' case.
        Dim fp27 As Object = FpSpread1.ActiveSheet.Cells(0, 0)
        cel1 = CType(fp27, FarPoint.Win.Spread.Cell)
        Dim blnEquals As Boolean
        blnEquals = cel1.Equals(fp27)
        Me.ListBox1.Items.Add(blnEquals.ToString)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim cel2 As FarPoint.Win.Spread.Cell
        cel2 = FpSpread1.ActiveSheet.Cells(0, 0)
        ' The hash code goes to the list box as text, so repeated clicks can be compared line by
        ' line.
        Me.ListBox1.Items.Add(cel2.GetHashCode.ToString)

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim cel4 As FarPoint.Win.Spread.Cell
        Dim cel5 As FarPoint.Win.Spread.Cell
        Dim cel6 As FarPoint.Win.Spread.Cell
        cel4 = FpSpread1.ActiveSheet.Cells(0, 0)
        cel5 = FpSpread1.ActiveSheet.Cells(2, 2)
        cel6 = FpSpread1.ActiveSheet.Cells(2, 3)
        ' Both operands are set to 10 before the formula is written, so if the two references
        ' resolve, cell (0, 0) shows 20.
        FpSpread1.ActiveSheet.Cells(2, 3).Value = 10
        FpSpread1.ActiveSheet.Cells(2, 2).Value = 10
        ' The formula text is built only from what the parameterless ToString returns for each
        ' cell, so the Sum parses only if that output is a reference the formula engine accepts.
        cel4.Formula = "Sum(" & cel5.ToString & "," & cel6.ToString & ")"


    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim cel4 As FarPoint.Win.Spread.Cell
        Dim cel5 As FarPoint.Win.Spread.Cell
        Dim cel6 As FarPoint.Win.Spread.Cell
        cel4 = FpSpread1.ActiveSheet.Cells(0, 0)
        cel5 = FpSpread1.ActiveSheet.Cells(2, 2)
        cel6 = FpSpread1.ActiveSheet.Cells(2, 3)
        FpSpread1.ActiveSheet.Cells(2, 3).Value = 10
        FpSpread1.ActiveSheet.Cells(2, 2).Value = 10

        ' Each cell is formatted with the other cell passed in, so the reference text can differ
        ' from the parameterless ToString used in MenuItem6.
        cel4.Formula = "Sum(" & cel5.ToString(cel6) & "," & cel6.ToString(cel5) & ")"
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim cel4 As FarPoint.Win.Spread.Cell
        Dim cel5 As FarPoint.Win.Spread.Cell
        Dim cel6 As FarPoint.Win.Spread.Cell
        cel4 = FpSpread1.ActiveSheet.Cells(0, 0)
        cel5 = FpSpread1.ActiveSheet.Cells(2, 2)
        cel6 = FpSpread1.ActiveSheet.Cells(2, 3)
        FpSpread1.ActiveSheet.Cells(2, 3).Value = 10
        FpSpread1.ActiveSheet.Cells(2, 2).Value = 10
        ' Same as MenuItem7 but also names the A1 reference style, which fixes the notation
        ' instead of leaving it to a default.
        cel4.Formula = "Sum(" & cel5.ToString(cel6, FarPoint.Win.Spread.Model.ReferenceStyle.A1) & "," & cel6.ToString(cel5, FarPoint.Win.Spread.Model.ReferenceStyle.A1) & ")"

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim cel4 As FarPoint.Win.Spread.Cell
        Dim cel5 As FarPoint.Win.Spread.Cell
        Dim cel6 As FarPoint.Win.Spread.Cell
        cel4 = FpSpread1.ActiveSheet.Cells(0, 0)
        cel5 = FpSpread1.ActiveSheet.Cells(2, 2)
        cel6 = FpSpread1.ActiveSheet.Cells(2, 3)
        FpSpread1.ActiveSheet.Cells(2, 3).Value = 10
        FpSpread1.ActiveSheet.Cells(2, 2).Value = 10
        ' Only the A1 style is given here, with no other cell, which is the third ToString form
        ' this form compares.
        cel4.Formula = "Sum(" & cel5.ToString(FarPoint.Win.Spread.Model.ReferenceStyle.A1) & "," & cel6.ToString(FarPoint.Win.Spread.Model.ReferenceStyle.A1) & ")"
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim cel7 As FarPoint.Win.Spread.Cell
        Dim i As Integer
        Dim j As Integer
        Dim R7 As Int32
        Dim G7 As Int32
        Dim B7 As Int32

        ' The sheet is resized to 20 by 20 first, and the loops below read the counts back from
        ' the sheet, so exactly 400 cells are coloured.
        FpSpread1.ActiveSheet.ColumnCount = 20
        FpSpread1.ActiveSheet.RowCount = 20

        For i = 0 To FpSpread1.ActiveSheet.RowCount - 1
            For j = 0 To FpSpread1.ActiveSheet.ColumnCount - 1
                cel7 = FpSpread1.ActiveSheet.Cells(i, j)
                ' Randomize reseeds the generator from the system timer on every cell, before the
                ' three Rnd calls.
                Randomize()
                ' Rnd returns a value in [0, 1), so Int(255 * Rnd()) is 0 to 254 and adding 1
                ' gives 1 to 255, which Color.FromArgb accepts; for example Rnd = 0.5 gives
                ' Int(127.5) = 127, then 128.
                R7 = Int(255 * Rnd()) + 1
                G7 = Int(255 * Rnd()) + 1
                B7 = Int(255 * Rnd()) + 1
                cel7.BackColor = Color.FromArgb(R7, G7, B7)

            Next

        Next

    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim cel8 As FarPoint.Win.Spread.Cell
        ' The bevel is raised, with red and blue as its two colours.
        Dim clBorder As New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, Color.Red, Color.Blue)
        cel8 = FpSpread1.ActiveSheet.Cells(0, 0)
        cel8.Border = clBorder
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim cel8 As FarPoint.Win.Spread.Cell
        Dim clCellType As New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cel8 = FpSpread1.ActiveSheet.Cells(0, 0)
        cel8.CellType = clCellType
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim cel8 As FarPoint.Win.Spread.Cell
        cel8 = FpSpread1.ActiveSheet.Cells(0, 0)
        Dim nCol As Integer
        Dim fCol As Single
        ' The width is a Single, and assigning it to an Integer rounds it, with halves going to
        ' the even number, so 62.5 becomes 62; the Integer then becomes the cell's text through an
        ' implicit conversion.
        fCol = cel8.Column.Width
        nCol = fCol
        cel8.Text = nCol
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim cel12 As FarPoint.Win.Spread.Cell
        cel12 = FpSpread1.ActiveSheet.Cells(0, 0)
        ' With both spans at 3, the cell at (0, 0) covers rows 0 to 2 and columns 0 to 2, and the
        ' text is shown across that block.
        cel12.ColumnSpan = 3
        cel12.RowSpan = 3
        cel12.Text = "Span"
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim cel13 As FarPoint.Win.Spread.Cell
        Dim cbType As New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cel13 = FpSpread1.ActiveSheet.Cells(0, 0)
        ' One CheckBoxCellType instance fills the editor, formatter and renderer roles, instead of
        ' the single CellType assignment used in MenuItem12.
        cel13.Editor = cbType
        cel13.Formatter = cbType
        cel13.Renderer = cbType
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim cel14 As FarPoint.Win.Spread.Cell
        cel14 = FpSpread1.ActiveSheet.Cells(0, 0)
        cel14.Font = New System.Drawing.Font("MS Sans Serif", 10, FontStyle.Bold)
        cel14.Text = "Font"
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim cel15 As FarPoint.Win.Spread.Cell
        Dim i As Integer
        Dim j As Integer
        Dim R8 As Int32
        Dim G8 As Int32
        Dim B8 As Int32

        ' Same 20 by 20 loop as MenuItem10, but the random colour is the foreground, which stays
        ' invisible on empty cells; the message box below tells the user to type text.
        FpSpread1.ActiveSheet.ColumnCount = 20
        FpSpread1.ActiveSheet.RowCount = 20

        For i = 0 To FpSpread1.ActiveSheet.RowCount - 1
            For j = 0 To FpSpread1.ActiveSheet.ColumnCount - 1
                cel15 = FpSpread1.ActiveSheet.Cells(i, j)
                Randomize()
                R8 = Int(255 * Rnd()) + 1
                G8 = Int(255 * Rnd()) + 1
                B8 = Int(255 * Rnd()) + 1
                cel15.ForeColor = Color.FromArgb(R8, G8, B8)

            Next

        Next
        MessageBox.Show("Type something in a cell to see the ForeColor")
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim cel17 As FarPoint.Win.Spread.Cell
        Dim cbType As New FarPoint.Win.Spread.CellType.CheckBoxCellType
        cel17 = FpSpread1.ActiveSheet.Cells(0, 0)
        cel17.Editor = cbType
        cel17.Formatter = cbType
        cel17.Renderer = cbType
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim cel4 As FarPoint.Win.Spread.Cell
        Dim cel5 As FarPoint.Win.Spread.Cell
        Dim cel6 As FarPoint.Win.Spread.Cell
        cel4 = FpSpread1.ActiveSheet.Cells(0, 0)
        cel5 = FpSpread1.ActiveSheet.Cells(2, 2)
        cel6 = FpSpread1.ActiveSheet.Cells(2, 3)
        FpSpread1.ActiveSheet.Cells(2, 3).Value = 10
        FpSpread1.ActiveSheet.Cells(2, 2).Value = 10
        cel4.Formula = "Sum(" & cel5.ToString & "," & cel6.ToString & ")"
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Dim cel19 As FarPoint.Win.Spread.Cell
        cel19 = FpSpread1.ActiveSheet.Cells(0, 0)
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "Alignment"
        cel19.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cel19.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ' Row 0 is made 80 high so the vertical centring has room to show.
        FpSpread1.ActiveSheet.Rows(0).Height = 80
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Dim cel20 As FarPoint.Win.Spread.Cell
        cel20 = FpSpread1.ActiveSheet.Cells(0, 0)
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "Alignment"
        cel20.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cel20.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ' Same as MenuItem20 plus Locked, so the user can compare the two handlers to see what
        ' locking the cell changes.
        cel20.Locked = True
        FpSpread1.ActiveSheet.Rows(0).Height = 80
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Dim cel21 As FarPoint.Win.Spread.Cell
        cel21 = FpSpread1.ActiveSheet.Cells(0, 0)
        FpSpread1.ActiveSheet.Cells(0, 0).Text = "Note Test"
        ' The cell is given visible text first so the cell that carries the note can be found.
        cel21.Note = "This is a note"
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Dim cel22 As FarPoint.Win.Spread.Cell
        cel22 = FpSpread1.ActiveSheet.Cells(0, 0)
        ' The parent's ToString text is listed, which identifies the object that owns the cell.
        Me.ListBox1.Items.Add(cel22.Parent.ToString)
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        Dim cel23 As FarPoint.Win.Spread.Cell
        cel23 = FpSpread1.ActiveSheet.Cells(0, 0)
        ' The cell takes its inherited settings from the named style "DataAreaDefault".
        cel23.ParentStyleName = "DataAreaDefault"
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim cel24 As FarPoint.Win.Spread.Cell
        cel24 = FpSpread1.ActiveSheet.Cells(0, 0)
        Dim nRow As Integer
        Dim fRow As Single
        fRow = cel24.Row.Height
        ' Same Single to Integer rounding as MenuItem13, applied to the row height.
        nRow = fRow
        cel24.Text = nRow
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        Dim cel25 As FarPoint.Win.Spread.Cell
        Dim sName As New FarPoint.Win.Spread.NamedStyle("TestStyle")
        ' The style is looked up later by its name string, so the name given to StyleName below
        ' must match "TestStyle" exactly.
        FpSpread1.NamedStyles.Add(sName)
        sName.BackColor = Color.LightBlue
        cel25 = FpSpread1.ActiveSheet.Cells(0, 0)
        cel25.StyleName = "TestStyle"

    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Dim cel26 As FarPoint.Win.Spread.Cell
        cel26 = FpSpread1.ActiveSheet.Cells(0, 0)
        ' The tag only stores a value on the cell; nothing in this form reads it back.
        cel26.Tag = "MyTag"
    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        Dim cel12 As FarPoint.Win.Spread.Cell
        cel12 = FpSpread1.ActiveSheet.Cells(0, 0)
        cel12.ColumnSpan = 3
        cel12.RowSpan = 3
        cel12.Text = "Span"
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        Dim cel4 As FarPoint.Win.Spread.Cell
        Dim cel5 As FarPoint.Win.Spread.Cell
        Dim cel6 As FarPoint.Win.Spread.Cell
        cel4 = FpSpread1.ActiveSheet.Cells(0, 0)
        cel5 = FpSpread1.ActiveSheet.Cells(2, 2)
        cel6 = FpSpread1.ActiveSheet.Cells(2, 3)
        ' Unlike MenuItem6, the values go through the cell objects just fetched rather than
        ' through a second Cells lookup, and the resulting formula is the same.
        cel5.Value = 10
        cel6.Value = 10
        cel4.Formula = "Sum(" & cel5.ToString & "," & cel6.ToString & ")"
    End Sub

    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        Dim ct28 As New FarPoint.Win.Spread.CellType.CheckBoxCellType
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = ct28
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        Dim ct29 As New FarPoint.Win.Spread.CellType.CheckBoxCellType
        ' The four-argument indexer addresses a block from (0, 0) to (3, 3), so one assignment
        ' sets the check box type on the whole range instead of one cell.
        FpSpread1.ActiveSheet.Cells(0, 0, 3, 3).CellType = ct29
    End Sub

    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        Dim cell28 As FarPoint.Win.Spread.Cell

        cell28 = FpSpread1.ActiveSheet.Cells(0, 0)
        cell28.BackColor = Color.Red
        ' Invalidate asks the control to repaint the cell, so the red background shows at once.
        cell28.Invalidate()
    End Sub

    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        ' Returns the spread to its defaults and empties the list box that MenuItem4, MenuItem5
        ' and MenuItem23 write to, so later demonstrations start from a blank state.
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub


    ''' <summary>
    ''' The Load handler is empty; all setup happens in the constructor and the menu handlers.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
