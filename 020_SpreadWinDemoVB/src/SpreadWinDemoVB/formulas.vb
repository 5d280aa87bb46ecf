Namespace SpreadWinDemoVB
Public Class formulas
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' InitSpread must run first, because SetFormulas relies on the 6-column, 5-row layout it
    ''' builds.
    ''' </summary>
    Private Sub New_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitSpread()
        SetFormulas()
    End Sub

    ' Set Formulas.
    Sub SetFormulas()
        Dim currCellType As New FarPoint.Win.Spread.CellType.CurrencyCellType
        fpSpread1.AllowUserFormulas = True
        currCellType.DecimalPlaces = 2
        currCellType.FixedPoint = True
        currCellType.LeadingZero = FarPoint.Win.Spread.CellType.LeadingZero.No
        ' The total cells get no value from AddAmount, so they need the currency type set here to
        ' show two decimals.
        fpSpread1.Sheets(0).Columns(2).CellType = currCellType
        fpSpread1.Sheets(0).Cells(4, 2, 4, 5).CellType = currCellType
        ' Formulas use 1-based A1 references, while Cells takes a 0-based (row, column), so
        ' Cells(0, 2) is C1. Each invoice total adds its three age bands, e.g. row 1: 503.2 + 0 +
        ' 0 = 503.2.
        fpSpread1.Sheets(0).Cells(0, 2).Formula = "SUM(D1:F1)"
        fpSpread1.Sheets(0).Cells(1, 2).Formula = "SUM(D2:F2)"
        fpSpread1.Sheets(0).Cells(2, 2).Formula = "SUM(D3:F3)"
        fpSpread1.Sheets(0).Cells(3, 2).Formula = "SUM(D4:F4)"
        ' Row index 4 is sheet row 5, the totals row. C5 sums the invoice totals: 503.2 + 1648.5 +
        ' 395.2 + 542.5 = 3089.4, and D5 to F5 each total one age band. Adding invoice rows means
        ' widening these ranges.
        fpSpread1.Sheets(0).Cells(4, 2).Formula = "SUM(C1:C4)"
        fpSpread1.Sheets(0).Cells(4, 3).Formula = "SUM(D1:D4)"
        fpSpread1.Sheets(0).Cells(4, 4).Formula = "SUM(E1:E4)"
        fpSpread1.Sheets(0).Cells(4, 5).Formula = "SUM(F1:F4)"

    End Sub

    Sub InitSpread()
        ' Set default formatting for header cells.
        fpSpread1.Sheets(0).ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("宋体", 8.0!)
        fpSpread1.Sheets(0).RowHeader.DefaultStyle.Font = New System.Drawing.Font("宋体", 8.0!)
        fpSpread1.Sheets(0).DefaultStyle.Font = New System.Drawing.Font("宋体", 8.0!)

        ' Initialize the dimensions of the sheet.
        fpSpread1.Sheets(0).ColumnCount = 6
        ' Rows 0 to 3 hold invoices and row 4 holds the totals that the formulas in SetFormulas
        ' expect.
        fpSpread1.Sheets(0).RowCount = 5

        ' Set the first two rows to be the column header.
        fpSpread1.Sheets(0).ColumnHeader.RowCount = 2

        ' Attach a span model to the column header model and
        ' span the row header cells over two rows.
        fpSpread1.Sheets(0).Models.ColumnHeaderSpan.Add(0, 0, 2, 1)

        ' Set the text in the spanning header cell.
        fpSpread1.Sheets(0).ColumnHeader.Cells(0, 0).Text = "客户"

        ' Attach a span model to the column header model and 
        ' span the row header cells over two rows.
        fpSpread1.Sheets(0).Models.ColumnHeaderSpan.Add(0, 1, 2, 1)

        ' Set the text in the spanning header cell.
        fpSpread1.Sheets(0).ColumnHeader.Cells(0, 1).Text = "发票"

        ' Attach a span model to the column header model and 
        ' span the row header cells over two rows.
        fpSpread1.Sheets(0).Models.ColumnHeaderSpan.Add(0, 2, 2, 1)

        ' Set the text in the spanning header cell.
        fpSpread1.Sheets(0).ColumnHeader.Cells(0, 2).Text = "合计应付"

        ' Attach a span model to the column header model and 
        ' span the row header cells down multiple columns.
        fpSpread1.Sheets(0).Models.ColumnHeaderSpan.Add(0, 3, 1, 3)

        ' Set the text in the spanning header cell.
        fpSpread1.Sheets(0).ColumnHeader.Cells(0, 3).Text = "Aged Receivables"
        fpSpread1.Sheets(0).ColumnHeader.Cells(0, 3).Font = New System.Drawing.Font("宋体", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))

        ' Set the second row of the column header model to have text in
        ' in each cell.
        fpSpread1.Sheets(0).ColumnHeader.Cells(1, 3).Text = "0-30"
        fpSpread1.Sheets(0).ColumnHeader.Cells(1, 4).Text = "31-60"
        fpSpread1.Sheets(0).ColumnHeader.Cells(1, 5).Text = "61+"

        ' This example will Span multiple rows in the first column.
        fpSpread1.Sheets(0).Models.Span.Add(0, 0, 4, 1)
        fpSpread1.Sheets(0).Cells(0, 0).Text = "Around the Horn"
        fpSpread1.Sheets(0).Cells(0, 0).Font = New System.Drawing.Font("宋体", 8.0!, System.Drawing.FontStyle.Bold)
        fpSpread1.Sheets(0).Cells(0, 1).Text = "10365"
        fpSpread1.Sheets(0).Cells(1, 1).Text = "10507"
        fpSpread1.Sheets(0).Cells(2, 1).Text = "10535"
        fpSpread1.Sheets(0).Cells(3, 1).Text = "10573"

        ' Each invoice has its amount in one age band and zero in the other two.
        AddAmount(0, 3, 503.2)
        AddAmount(0, 4, 0)
        AddAmount(0, 5, 0)

        AddAmount(1, 3, 0)
        AddAmount(1, 4, 0)
        AddAmount(1, 5, 1648.5)

        AddAmount(2, 3, 0)
        AddAmount(2, 4, 395.2)
        AddAmount(2, 5, 0)

        AddAmount(3, 3, 542.5)
        AddAmount(3, 4, 0)
        AddAmount(3, 5, 0)

        ' One width keeps the total column and the three band columns the same size.
        Dim col3Width As Integer = 83

        fpSpread1.Sheets(0).Columns(2).BackColor = System.Drawing.Color.NavajoWhite
        fpSpread1.Sheets(0).Columns(3, 5).BackColor = System.Drawing.Color.Gainsboro

        ' Set column widths.
        fpSpread1.Sheets(0).Columns(0).Width = 110
        fpSpread1.Sheets(0).Columns(1).Width = 65
        fpSpread1.Sheets(0).Columns(2).Width = col3Width
        fpSpread1.Sheets(0).Columns(3).Width = col3Width
        fpSpread1.Sheets(0).Columns(4).Width = col3Width
        fpSpread1.Sheets(0).Columns(5).Width = col3Width

        fpSpread1.Sheets(0).Cells(4, 2, 4, 5).Border = New FarPoint.Win.LineBorder(Color.Red, 2)
        fpSpread1.Sheets(0).Cells(4, 2).Border = New FarPoint.Win.LineBorder(Color.Red, 2)

    End Sub

    ''' <summary>
    ''' Stores a value with two-decimal currency formatting; row and col are 0-based sheet indices.
    ''' </summary>
    Sub AddAmount(ByVal row As Integer, ByVal col As Integer, ByVal amt As Double)
        Dim currCellType As New FarPoint.Win.Spread.CellType.CurrencyCellType
        fpSpread1.Sheets(0).Cells(row, col).Value = amt
        currCellType.DecimalPlaces = 2
        currCellType.FixedPoint = True
        currCellType.LeadingZero = FarPoint.Win.Spread.CellType.LeadingZero.No
        fpSpread1.Sheets(0).Cells(row, col).CellType = currCellType
    End Sub

End Class
End Namespace
