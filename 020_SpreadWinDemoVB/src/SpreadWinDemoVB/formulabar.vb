Imports FarPoint.Win.Rendering
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports System.ComponentModel

Namespace SpreadWinDemoVB
    Partial Public Class FormulaBar
        Inherits System.Windows.Forms.Form

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

        End Sub

        Private Sub New_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Me.fpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
            Me.fpSpread1.AllowUserFormulas = True
            Me.fpSpread1.Sheets.Count = 2

            'Init sheet data
            Me.InitSheet1()
            ' InitSheet2 writes to Sheets(1), which exists only after Count is set to 2. With this
            ' data, E1 = SUM(A1:D10) = 45, since only column B holds non-zero values (0 to 9), and
            ' E10 = E1 + Sheet2!E10 = 45 + 36 = 81.
            Me.InitSheet2()

            'Setup the FormulaTextBox
            ' Background 
            Me.formulaTextBox1.BackColor = Color.WhiteSmoke
            ' Width
            Me.formulaTextBox1.Width = fpSpread1.Width
            ' Attach it to the spread
            Me.formulaTextBox1.Attach(fpSpread1)

            'Set the note style to red triangle
            fpSpread1.Sheets(0).DefaultStyle.NoteStyle = FarPoint.Win.Spread.NoteStyle.RedTriangle

            'Giving formula to a cell
            fpSpread1.Sheets(0).Cells(0, 4).Formula = "SUM(A1:D10)"
            'Giving a note to the cell 
            fpSpread1.Sheets(0).Cells(0, 4).Note = "标准公式"
            'To change the style, you may just modify the row or column
            fpSpread1.Sheets(0).Columns(4).BackColor = Color.Aqua

            'Use a formula which has a range reference to another sheet
            fpSpread1.Sheets(0).Cells(9, 4).Formula = "SUM(Sheet1!E1,Sheet2!E10)"
            'Giving a note to this cell also
            fpSpread1.Sheets(0).Cells(9, 4).Note = "这个单元格的公式有跨表格的引用。"

            'By changing this, all unstyled cells on the spreadsheet will turn to aliceblue
            fpSpread1.Sheets(0).DefaultStyle.BackColor = Color.AliceBlue
        End Sub

        ''' <summary>
        ''' Fill the data of second sheet
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub InitSheet2()
            Dim i As Integer
            Dim j As Integer

            ' Set the row count and column to some default value
            fpSpread1.Sheets(1).RowCount = 10
            fpSpread1.Sheets(1).ColumnCount = 5

            For i = 0 To 9
                For j = 0 To 4
                    ' Each cell holds row × column, so row 0 and column 0 are zero and E10 holds 9
                    ' × 4 = 36.
                    fpSpread1.Sheets(1).Cells(i, j).Value = i * j
                Next
            Next
        End Sub

        ''' <summary>
        ''' Init sheet1 data
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub InitSheet1()
            Dim i As Integer
            Dim j As Integer

            ' Set the row count and column to some default value
            fpSpread1.Sheets(0).RowCount = 10
            ' The formulas in E1 and E10 need five columns and ten rows. Column E lies outside
            ' A1:D10, so E1 does not sum itself.
            fpSpread1.Sheets(0).ColumnCount = 5

            'Setup data for sheet1
            For i = 0 To 9
                For j = 0 To 1
                    fpSpread1.Sheets(0).Cells(i, j).Value = i * j
                Next
            Next

        End Sub


    End Class
End Namespace
