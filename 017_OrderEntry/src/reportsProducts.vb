' Builds a report screen on one Spread control, ssReport, which first serves as a small input form
' and is then reset and refilled as a report grid. Load runs GetReportandDates: a combo for the
' report type, two date cells and a run button. Changing the combo shows or hides the date rows.
' Pressing the button reads and checks the inputs, resets and enlarges the spread, then calls one
' report builder. Each builder fetches a DataTable, merges adjacent rows that share a key, writes
' one sheet row per group and adds a totals row built from SUM formulas.
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType

Partial Public Class reportsProducts

    Private parentForm As OrderEntry.fpOrderEntry
    ''' <summary>
    ''' Hold the raw date cell values as strings. They are turned back into Date when passed to the
    ''' report builders, which take Date parameters.
    ''' </summary>
    Private begindate, enddate As String
    Private GreenGradientHeader As New GreenGradientHeader
    ''' <summary>
    ''' Takes the form's background colour from the owning order-entry form and keeps a reference to
    ''' that form.
    ''' </summary>
    Public Sub New(ByVal objfrm As OrderEntry.fpOrderEntry)
        MyBase.New()
        InitializeComponent()
        parentForm = objfrm
        Me.BackColor = objfrm.fmrBackColor
        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Keeps the spread hidden until the selection layout has been built, so the default grid is
    ''' never shown.
    ''' </summary>
    Private Sub reportsProducts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ssReport.Visible = False
        ListReports()
    End Sub

    Sub ListReports()
        lbText.Text = "选择期望的报告, 输入开始和结束日期, 然后按运行按钮来生成报告."
        GetReportandDates()
    End Sub
    ''' <summary>
    ''' Row and column positions here must match those read by ssReport_ButtonClicked and toggled by
    ''' ssReport_ComboSelChange: row 0 holds the report type, rows 2–3 hold the dates, row 4 holds
    ''' the button, and every input sits in column 1.
    ''' </summary>
    Sub GetReportandDates()
        Dim SheetView As SheetView
        InitDateSpread()

        SheetView = ssReport.Sheets(0)
        SheetView.Columns(0).Label = "选择报表和日期"

        ' Row 0 - Report Selection, rows 2-3 Dates to Include
        SheetView.SetValue(0, 0, "选择报表:")
        SheetView.SetValue(2, 0, "选择开始日期:")
        SheetView.SetValue(3, 0, "选择结束如期")
        Dim combo As New ComboBoxCellType
        Dim choicesStr(2) As String
        choicesStr(0) = "产品销售"
        choicesStr(1) = "每日销售"
        choicesStr(2) = "Excel 存档"
        combo.Items = choicesStr
        ' Storing the index instead of the text makes cell (0,1) hold 0, 1 or 2. ButtonClicked
        ' maps these to product, daily sales and Excel import.
        combo.EditorValue = EditorValue.Index
        SheetView.Cells(0, 1).CellType = combo

        Dim dateCT As New DateTimeCellType
        SheetView.Cells(2, 1, 3, 1).CellType = dateCT

        Dim btn As New ButtonCellType
        btn.Text = "生成报告"
        ' Row 4 is the only button cell, so every ButtonClicked event comes from this cell.
        SheetView.Cells(4, 1).CellType = btn
        SheetView = Nothing
        ssReport.Visible = True
    End Sub
    ' Set up the Date Spread
    Sub InitDateSpread()
        ' set the scroll bar policy
        ssReport.HorizontalScrollBarPolicy = ScrollBarPolicy.Never
        ssReport.VerticalScrollBarPolicy = ScrollBarPolicy.Never
        ' set the size
        ssReport.Width = 280
        ' A fixed 280×150 size with no scroll bars fits the 2 columns by 5 rows of 25 pixels set
        ' below.
        ssReport.Height = 150
        ' set SheetView properites

        Dim sv As SheetView
        sv = ssReport.Sheets(0)
        sv.GrayAreaBackColor = Color.White
        sv.ColumnCount = 2
        sv.RowCount = 5
        sv.Rows.Default.Height = 25
        sv.RowHeader.Visible = False

        ' Size Columns
        sv.Columns(0).Width = 150
        sv.Columns(1).Width = 125

        ' Create Column style
        Dim col1 As New NamedStyle("colstyle")
        col1.BackColor = Color.FromArgb(241, 245, 214)
        ' Locking column 0 keeps the prompt labels read-only, while the input cells in column 1
        ' stay editable.
        col1.Locked = True
        col1.HorizontalAlignment = CellHorizontalAlignment.Right
        col1.VerticalAlignment = CellVerticalAlignment.Center
        sv.NamedStyles.Add(col1)
        sv.Columns(0).StyleName = "colstyle"
        sv.Columns(1).VerticalAlignment = CellVerticalAlignment.Center

        ' Header Info
        sv.Models.ColumnHeaderSpan.Add(0, 0, 1, 2)
        ' The header span joins columns 0 and 1, so this one header cell draws the gradient across
        ' the whole form width.
        sv.ColumnHeader.Cells(0, 0).CellType = GreenGradientHeader
        sv = Nothing
    End Sub
    ' ======================================== ReportSales =================================================================
    Sub ReportSales(ByVal beginDate As Date, ByVal endDate As Date)
        Dim dtX As DataTable
        Dim report As New valmeNia.Reports(Config.ConnectionString)
        Dim y As Integer

        dtX = report.SalesByDate(beginDate, endDate)
        ' On an empty result, the method returns after ButtonClicked has already reset and resized
        ' the spread, so the grid stays blank.
        If dtX.Rows.Count = 0 Then
            MessageBox.Show("未找到指定日期的销售记录", "出错啦", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim rowCurrent As Integer
        Dim rowX As Integer
        InitSalesSpread()
        rowCurrent = -1
        rowX = 0
        ' One-row accumulator for date, subtotal, freight, tax and total. It starts from the first
        ' data row, and the loop begins at index 1.
        Dim aryX(0, 4)
        aryX(0, 0) = dtX.Rows(0)("OrderDate")
        aryX(0, 1) = dtX.Rows(0)("OrderSubtotal")
        aryX(0, 2) = dtX.Rows(0)("Freight")
        aryX(0, 3) = dtX.Rows(0)("OrderTax")
        aryX(0, 4) = dtX.Rows(0)("OrderTotal")

        Dim rowCount As Integer
        rowCount = dtX.Rows.Count
        For y = 1 To rowCount - 1
            ' Only consecutive rows with the same OrderDate are merged, so the table must arrive
            ' grouped by date. For dates A, A, B: row 0 gets A with the two rows summed, and row 1
            ' gets B.
            If aryX(0, 0) = dtX.Rows(y)("OrderDate") Then
                aryX(0, 1) += dtX.Rows(y)("OrderSubtotal")
                aryX(0, 2) += dtX.Rows(y)("Freight")
                aryX(0, 3) += dtX.Rows(y)("OrderTax")
                aryX(0, 4) += dtX.Rows(y)("OrderTotal")
            Else
                ' A new date flushes the finished group into sheet row rowX, then restarts the
                ' accumulator from the current data row.
                WriteRowSales(rowX, aryX)
                aryX(0, 0) = dtX.Rows(y)("OrderDate")
                aryX(0, 1) = dtX.Rows(y)("OrderSubtotal")
                aryX(0, 2) = dtX.Rows(y)("Freight")
                aryX(0, 3) = dtX.Rows(y)("OrderTax")
                aryX(0, 4) = dtX.Rows(y)("OrderTotal")
                rowX += 1
            End If
        Next
        ' The last group is never flushed inside the loop, so it is written here.
        WriteRowSales(rowX, aryX)
        Dim sheetview As SheetView
        sheetview = ssReport.Sheets(0)
        ' The data fills rows 0..rowX, and one extra row is added for totals. In the A, A, B
        ' example, rowX is 1, RowCount becomes 3 and the totals row is index 2.
        sheetview.RowCount = rowX + 2
        sheetview.Rows(rowX + 1).BackColor = Color.LightGray
        ' A1-style references are 1-based, so row index rowX becomes row rowX+1. With rowX = 1
        ' this gives SUM(B1:B2), which covers both data rows and stops above the totals row.
        sheetview.Cells(rowX + 1, 1).Formula = "SUM(B1:B" & rowX + 1 & ")"
        sheetview.Cells(rowX + 1, 2).Formula = "SUM(C1:C" & rowX + 1 & ")"
        sheetview.Cells(rowX + 1, 3).Formula = "SUM(D1:D" & rowX + 1 & ")"
        sheetview.Cells(rowX + 1, 4).Formula = "SUM(E1:E" & rowX + 1 & ")"
        sheetview = Nothing
        ssReport.Visible = True
    End Sub
    ''' <summary>
    ''' Copies the five accumulator slots into columns 0–4 of the given row. The array arrives as
    ''' Object, so indexing it relies on late binding.
    ''' </summary>
    Sub WriteRowSales(ByVal row As Integer, ByVal aryProducts As Object)
        Dim SheetView As SheetView
        SheetView = ssReport.Sheets(0)
        SheetView.SetValue(row, 0, aryProducts(0, 0))
        SheetView.SetValue(row, 1, aryProducts(0, 1))
        SheetView.SetValue(row, 2, aryProducts(0, 2))
        SheetView.SetValue(row, 3, aryProducts(0, 3))
        SheetView.SetValue(row, 4, aryProducts(0, 4))

        SheetView = Nothing
    End Sub
    Sub InitSalesSpread()
        ssReport.HorizontalScrollBarPolicy = ScrollBarPolicy.AsNeeded
        ssReport.VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded
        ' Applies a built-in skin by its position in DefaultSkins, then overrides the first
        ' alternating-row colour.
        DefaultSkins.GetAt(11).Apply(ssReport.Sheets(0))
        ssReport.Sheets(0).AlternatingRows(0).BackColor = Color.Wheat
        Dim sheetview As SheetView
        Dim y As Integer
        sheetview = ssReport.Sheets(0)
        sheetview.ColumnCount = 5
        sheetview.OperationMode = OperationMode.ReadOnly
        sheetview.Columns(-1).AllowAutoSort = True
        sheetview.ColumnHeader.Rows(0).Height = 30
        sheetview.Columns(0).Label = "Order Date"
        sheetview.Columns(1).Label = "Order Subtotal"
        sheetview.Columns(2).Label = "Freight"
        sheetview.Columns(3).Label = "Tax"
        sheetview.Columns(4).Label = "Order Total"

        Dim CurrencyCT As New CurrencyCellType
        CurrencyCT.ShowSeparator = True
        sheetview.Columns(1).CellType = CurrencyCT
        sheetview.Columns(2).CellType = CurrencyCT
        sheetview.Columns(3).CellType = CurrencyCT
        sheetview.Columns(4).CellType = CurrencyCT
        Dim DateCT As New DateTimeCellType
        sheetview.Columns(0).CellType = DateCT
        ' Columns 0–3 get a fixed 100-pixel width. The wider Order Total column is set on its own
        ' below.
        For y = 0 To 3
            sheetview.Columns(y).Width = 100
        Next
        sheetview.Columns(4).Width = 155
        sheetview = Nothing
    End Sub
    '====================================================== ReportProducts ================================
    Sub ReportProducts(ByVal beginDate As Date, ByVal endDate As Date)
        Dim dtX As DataTable
        Dim report As New valmeNia.Reports(Config.ConnectionString)
        Dim y As Integer
        ' Same merge pattern as ReportSales, keyed on ProductID. Only Quantity is summed, and
        ' Description and UnitPrice come from the first row of each group.
        dtX = report.SalesByProduct(beginDate, endDate)
        Dim rowCount As Integer
        rowCount = dtX.Rows.Count
        If rowCount = 0 Then
            MessageBox.Show("未找到指定日期的产品， 不能生成报表。", "出错啦", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim rowCurrent As Integer
        Dim rowX As Integer
        InitReportSpread()
        rowCurrent = -1
        rowX = 0
        Dim aryX(0, 4)
        aryX(0, 0) = dtX.Rows(0)("ProductID")
        aryX(0, 1) = dtX.Rows(0)("Description")
        ' Column 2 (Qty/Unit) is filled with an empty string and hidden later, so it only keeps
        ' the column layout.
        aryX(0, 2) = ""
        aryX(0, 3) = dtX.Rows(0)("UnitPrice")
        aryX(0, 4) = dtX.Rows(0)("Quantity")

        For y = 1 To rowCount - 1
            ' Only adjacent rows with equal ProductID are combined, so the data must arrive
            ' grouped by product.
            If aryX(0, 0) = dtX.Rows(y)("ProductID") Then
                aryX(0, 4) += dtX.Rows(y)("Quantity")
            Else
                WriteRow(rowX, aryX)
                aryX(0, 0) = dtX.Rows(y)("ProductID")
                aryX(0, 1) = dtX.Rows(y)("Description")
                aryX(0, 2) = ""
                aryX(0, 3) = dtX.Rows(y)("UnitPrice")
                aryX(0, 4) = dtX.Rows(y)("Quantity")
                rowX += 1
            End If
        Next
        WriteRow(rowX, aryX)
        Dim sheetview As SheetView
        sheetview = ssReport.Sheets(0)
        ' Columns 0–4 are sized to fit their contents after the data is written, with a 45-pixel
        ' minimum. Column 5 gets a fixed width because it holds formulas, not written values.
        For y = 0 To 4
            sheetview.Columns(y).Width = ssReport.Sheets(0).GetPreferredColumnWidth(y)
            If sheetview.Columns(y).Width < 45 Then
                sheetview.Columns(y).Width = 45
            End If
        Next
        sheetview.Columns(5).Width = 100
        sheetview.RowCount = rowX + 2
        sheetview.Rows(rowX + 1).BackColor = Color.LightGray
        ' The totals row sums Qty Sold (column E) and Est. Total Sales (column F) over data rows
        ' 1..rowX+1. The cell formula on column F replaces the column-wide product formula for
        ' this row.
        sheetview.Cells(rowX + 1, 4).Formula = "SUM(E1:E" & rowX + 1 & ")"
        sheetview.Cells(rowX + 1, 5).Formula = "SUM(F1:F" & rowX + 1 & ")"
        sheetview.Columns(2).Visible = False
        sheetview = Nothing
        ssReport.Visible = True
    End Sub
    ''' <summary>
    ''' Matches WriteRowSales but fills product columns 0–4. Column 5 is left empty because its
    ''' value comes from the column formula.
    ''' </summary>
    Sub WriteRow(ByVal row As Integer, ByVal aryProducts As Object)
        Dim SheetView As SheetView
        SheetView = ssReport.Sheets(0)
        SheetView.SetValue(row, 0, aryProducts(0, 0))
        SheetView.SetValue(row, 1, aryProducts(0, 1))
        SheetView.SetValue(row, 2, aryProducts(0, 2))
        SheetView.SetValue(row, 3, aryProducts(0, 3))
        SheetView.SetValue(row, 4, aryProducts(0, 4))
        SheetView = Nothing
    End Sub
    Sub InitReportSpread()
        ssReport.HorizontalScrollBarPolicy = ScrollBarPolicy.AsNeeded
        ssReport.VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded
        DefaultSkins.GetAt(11).Apply(ssReport.Sheets(0))
        ssReport.Sheets(0).AlternatingRows(0).BackColor = Color.Wheat
        Dim sheetview As SheetView
        sheetview = ssReport.Sheets(0)
        ' A sixth column is added beyond the five written values, to hold the computed sales
        ' estimate.
        sheetview.ColumnCount = 6
        sheetview.OperationMode = OperationMode.ReadOnly
        sheetview.Columns(-1).AllowAutoSort = True
        sheetview.ColumnHeader.Rows(0).Height = 30
        sheetview.Columns(0).Label = "ID"
        sheetview.Columns(1).Label = "Product Description"
        sheetview.Columns(2).Label = "Qty/Unit"
        sheetview.Columns(3).Label = "Unit Price"
        sheetview.Columns(4).Label = "Qty Sold"
        sheetview.Columns(5).Label = "Est. Total Sales"

        Dim CurrencyCT As New CurrencyCellType
        CurrencyCT.ShowSeparator = True
        sheetview.Columns(3).CellType = CurrencyCT
        sheetview.Columns(5).CellType = CurrencyCT

        sheetview.Columns(5).BackColor = Color.LightGray
        ' The formula is set on the whole column with relative references, so each row multiplies
        ' its own Unit Price (D) by its own Qty Sold (E).
        sheetview.Columns(5).Formula = "D1*E1"
        sheetview = Nothing
    End Sub

    ''' <summary>
    ''' Loads an Excel workbook chosen by the user straight into ssReport, replacing whatever the
    ''' sheet held. Cancelling the dialog leaves the spread hidden.
    ''' </summary>
    Sub ReportImport()
        Dim strFileName As String = ""
        ssReport.Visible = False
        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.Filter = "Excel 文件 (*.xls)|*.xls|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            strFileName = OpenFileDialog1.FileName
            ' OpenExcel reports failure through its Boolean result rather than throwing. The
            ' spread is shown either way, and the error message follows.
            Dim result As Boolean = ssReport.OpenExcel(strFileName)
            ssReport.Visible = True
            If result = False Then
                MessageBox.Show("打开文件时出错， 请确保是有效的Excel文件格式。", "打开文件", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

    End Sub

    Private Sub ssReport_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles ssReport.ButtonClicked
        ' Commits any open cell edit so that GetValue below sees a combo choice or date that is
        ' still being typed.
        ssReport.StopCellEditing()
        Dim typex As Integer = -1
        ' An empty combo cell leaves typex at -1, which the checks below treat as "no report
        ' selected".
        If Not IsNothing(ssReport.Sheets(0).GetValue(0, 1)) Then
            typex = CInt(ssReport.Sheets(0).GetValue(0, 1))
        End If
        ' If reading the date cells fails, the report falls back to the range from 01/01/1980 to
        ' now.
        Try
            begindate = ssReport.Sheets(0).GetValue(2, 1)
            enddate = ssReport.Sheets(0).GetValue(3, 1)
        Catch ex As Exception
            begindate = "01/01/1980"
            enddate = Date.Now
        End Try
        ' Row 2 is only checked for visibility because the combo handler always hides or shows
        ' rows 2 and 3 together. When the dates are hidden, missing values take the default wide
        ' range.
        If begindate Is Nothing And Not ssReport.Sheets(0).Rows(2).Visible Then
            begindate = "01/01/1980"
        End If
        If enddate Is Nothing And Not ssReport.Sheets(0).Rows(2).Visible Then
            enddate = Date.Now
        End If
        ' With the date rows visible, the date check runs before the report-type check. Comparing
        ' a String to Nothing with = is also true for an empty string.
        If ssReport.Sheets(0).Rows(2).Visible And (begindate = Nothing Or enddate = Nothing) Then
            MessageBox.Show("您还没有选择日期。", "选择日期", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf typex = -1 Then
            MessageBox.Show("您还没有选择报表。", "选择报表", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ssReport.Visible = True
        ' Reset removes the selection layout, and the spread is enlarged for the report. The
        ' chosen builder then sets its own columns and styles.
        ssReport.Reset()
        ssReport.Width = 615
        ssReport.Height = 309
        lbText.Font = New Font(lbText.Font.Name, 12, FontStyle.Bold)
        ' begindate and enddate are strings here and are converted to Date on the call.
        ' ReportImport ignores them.
        If typex = 0 Then 'Product
            lbText.Text = "产品销售报表"
            ReportProducts(begindate, enddate)
        ElseIf typex = 1 Then 'Sales
            lbText.Text = "每日销售报表"
            ReportSales(begindate, enddate)
        ElseIf typex = 2 Then 'Import Excel
            lbText.Text = "存档报表"
            ReportImport()
        Else
            MessageBox.Show("您还没有选择报表", "选择报表", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub


    Private Sub ssReport_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles ssReport.ComboSelChange
        ' The open editor is read, not the cell value, because the cell has not been updated yet
        ' when the selection changes.
        Dim combo As FarPoint.Win.FpCombo = e.EditingControl
        Dim currentIndex As Integer = combo.SelectedIndex
        If currentIndex = 0 Then
            ' Product and import reports hide the date rows. This makes ButtonClicked skip the
            ' date check and use the default dates.
            ssReport.Sheets(0).Rows(2, 3).Visible = False
            ssReport.Sheets(0).Columns(0).Label = "选择报表"
        ElseIf currentIndex = 1 Then
            ssReport.Sheets(0).Rows(2, 3).Visible = True
            ssReport.Sheets(0).Columns(0).Label = "选择报表和日期"
        ElseIf currentIndex = 2 Then
            ssReport.Sheets(0).Rows(2, 3).Visible = False
            ssReport.Sheets(0).Columns(0).Label = "打开文件"
        End If

    End Sub
End Class
