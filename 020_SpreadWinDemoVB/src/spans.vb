' Builds a small fixed sheet and sizes the control to exactly fit it, then shows one span of each
' kind. The sizing runs before the spans are added and adds up the widths and heights of the
' columns, rows and headers. Each span's anchor cell gets a label and a shared beige-on-navy
' style.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Public Partial Class spans

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitSpread()
        AddSpans()
    End Sub

    Sub InitSpread()
        ' Both totals start at zero, the Integer default, and are built up from the sizes below.
        Dim v, h As Integer

        FpSpread1.Sheets(0).RowCount = 5
        FpSpread1.Sheets(0).ColumnCount = 6

        ' Set the scroll bars to never show
        FpSpread1.HorizontalScrollBarPolicy = ScrollBarPolicy.Never
        FpSpread1.VerticalScrollBarPolicy = ScrollBarPolicy.Never
        FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.None

        Dim i As Integer

        For i = 0 To FpSpread1.Sheets(0).ColumnCount - 1
            h = h + FpSpread1.Sheets(0).Columns(i).Width
        Next i

        ' The row header's width is added so that the control's width covers the header as well as
        ' the data columns; the height gets the same treatment from the column header below.
        h = h + FpSpread1.Sheets(0).RowHeader.Columns(0).Width
        For i = 0 To FpSpread1.Sheets(0).RowCount - 1
            v = v + FpSpread1.Sheets(0).Rows(i).Height
        Next i

        v = v + FpSpread1.Sheets(0).ColumnHeader.Rows(0).Height

        ' With no border and no scroll bars, these totals let the whole 5-by-6 grid show without
        ' scrolling.
        FpSpread1.Height = v
        FpSpread1.Width = h
    End Sub

    Sub AddSpans()
        Dim sheet As SheetView = FpSpread1.Sheets(0)
        sheet.Cells(1, 0).Text = "列跨度"
        sheet.Cells(1, 0).HorizontalAlignment = CellHorizontalAlignment.Center
        sheet.Cells(3, 2).Text = "行跨度"
        sheet.Cells(3, 2).HorizontalAlignment = CellHorizontalAlignment.Center

        ' The arguments are row, column, row count and column count, so header cells 1 and 2
        ' become one cell.
        sheet.Models.ColumnHeaderSpan.Add(0, 1, 1, 2)
        sheet.ColumnHeader.Cells(0, 1).Text = "页眉跨度"

        ' Merges row 1, columns 0 and 1 across, and then rows 3 and 4 of column 2 down; each label
        ' was placed in its span's top-left anchor cell.
        sheet.Models.Span.Add(1, 0, 1, 2)
        sheet.Models.Span.Add(3, 2, 2, 1)

        ' Format the cells with spans
        Dim style As New StyleInfo
        style.BackColor = Color.Beige
        style.ForeColor = Color.Navy
        ' Styles go on the anchor cells, which are the cells that show the merged area.
        sheet.Models.ColumnHeaderStyle.SetDirectInfo(0, 1, style)
        sheet.Models.Style.SetDirectInfo(1, 0, style)
        sheet.Models.Style.SetDirectInfo(3, 2, style)
        sheet = Nothing
    End Sub
End Class
